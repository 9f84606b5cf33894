' Runs read-only SELECT queries against the aMaintenanceAdditional table and hands the rows back
' as a DataSet, a DataTable or a single DataRow. Every query names the same 32 columns in the same
' order, so adding or renaming a column means editing each copy of the column list. Rows are
' filtered in one of three ways: not at all, by one MaintenanceAdditionalID GUID, or by
' caller-built SqlParameters whose names double as column names. The DataTable and DataRow methods
' attach their command to the caller's SqlTransaction, while the DataSet methods run on the bare
' connection. Each method turns any failure other than ThreadAbortException into an
' ApplicationException that keeps the original as its InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region "GET Functions"
    ''' <summary>
    ''' Loads the rows whose MaintenanceAdditionalID equals the given GUID, ordered by the text
    ''' BuildOrderBy returns for strOrderBy, into a new DataSet. No transaction is passed to the
    ''' command, so this suits a connection with no pending local transaction; SqlClient refuses to
    ''' run a command without a transaction on a connection that has one.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid) As DataSet
        ' The Catch blocks below are tried in order, so a ThreadAbortException is rethrown
        ' unchanged before the general handler can wrap it; any other exception leaves as an
        ' ApplicationException whose message starts with the class and method text and whose
        ' InnerException is the original.
        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY "
            ' The constant ends in "ORDER BY " with its trailing space, so the text from
            ' BuildOrderBy is appended directly and must itself be a valid ORDER BY list for the
            ' statement to run.
            Dim strSelectCmd As String = SELECT_COMMAND & BuildOrderBy(strOrderBy)

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection)
                'ADD PARAMETERS
                cmData.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATASET
                    GetDataSetSort = New DataSet()
                    ' Fill opens scConnection if it is closed and closes it again afterwards, but
                    ' leaves an already open connection open; the table name passed here is the
                    ' one callers use to reach the rows, as in Tables("aMaintenanceAdditional").
                    daData.Fill(GetDataSetSort, "aMaintenanceAdditional")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Same GUID lookup as GetDataSetSort without ordering; on success a new DataSet is always
    ''' returned, so an unknown ID shows up as an empty result rather than Nothing.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid) As DataSet
        ' AddWithValue below types the parameter from the .NET Guid, so it is sent to SQL Server
        ' as a uniqueidentifier.
        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(SELECT_COMMAND, scConnection)
                'ADD PARAMETERS
                cmData.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATASET
                    GetRecord = New DataSet()
                    daData.Fill(GetRecord, "aMaintenanceAdditional")
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Builds the filter from the caller's parameters: each name, stripped of '@', becomes the
    ''' column name and is compared with '=', and all conditions are joined with AND. An empty
    ''' parameter list adds no WHERE clause and returns the whole table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            'DEFINE VARIABLES
            Dim spParam As SqlParameter
            ' Starts as the unfiltered SELECT and gains a WHERE clause only when at least one
            ' parameter is supplied.
            Dim strSelectCmd As String

            'ADD EACH PARAMETER TO THE WHERE CLAUSE
            Dim strWhereParams As New List(Of String)

            'LOAD THE DATA
            strSelectCmd = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            ' A Nothing element fails as soon as its ParameterName is read; that
            ' NullReferenceException, like the missing-'@' exception thrown just below, lands in
            ' the general handler and is wrapped in a second ApplicationException, so the caller
            ' finds the detail in InnerException.
            For Each spParam In aspParams
                ' The same name serves as the SQL placeholder and, once trimmed, as the column
                ' name; a name such as TransactionID would otherwise put "[TransactionID] =
                ' TransactionID" into the statement, comparing the column with itself.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@TransactionID" becomes
                ' "[TransactionID] = @TransactionID"; the trimmed name must match a column of
                ' aMaintenanceAdditional or SQL Server rejects the statement.
                strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] = " & spParam.ParameterName)
            Next spParam
            ' Example: parameters @TransactionID and @MaintenanceAdditionalFleetNo give " WHERE
            ' [TransactionID] = @TransactionID AND [MaintenanceAdditionalFleetNo] =
            ' @MaintenanceAdditionalFleetNo".
            If strWhereParams.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(strWhereParams.ToArray(), " AND ")
            End If

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection)
                'ADD PARAMETERS
                cmData.Parameters.AddRange(aspParams)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATASET
                    GetRecord = New DataSet()
                    ' The caller's own SqlParameter objects were added to this command as they
                    ' are, so their values and types are used unchanged, and an object already
                    ' held by another command's parameter collection is rejected when added.
                    daData.Fill(GetRecord, "aMaintenanceAdditional")
                End Using
            End Using

            'DATA DRIVEN PAGE NAVIGATION IS NOT ENABLED FOR THIS TABLE

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Same as the parameter overload of GetRecord except that string-valued parameters are
    ''' compared with LIKE, so the caller's value acts as a pattern in which % and _ are wildcards;
    ''' parameters holding any other type keep '='.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            'DEFINE VARIABLES
            Dim spParam As SqlParameter
            Dim strSelectCmd As String

            'ADD EACH PARAMETER TO THE WHERE CLAUSE
            Dim strWhereParams As New List(Of String)

            'LOAD THE DATA
            strSelectCmd = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The test looks at the runtime Value, not the parameter's SqlDbType, so a Value
                ' of Nothing or DBNull.Value fails it and gets '='. Example:
                ' @MaintenanceAdditionalRegPlate holding "AB%" gives
                ' "[MaintenanceAdditionalRegPlate] LIKE @MaintenanceAdditionalRegPlate" and
                ' matches every plate that starts with AB.
                If TypeOf spParam.Value Is String Then
                    strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] LIKE " & spParam.ParameterName)
                Else
                    ' With ANSI_NULLS on, a DBNull.Value reaching this branch compares the column
                    ' with NULL using '=', which matches no row.
                    strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereParams.Count > 0 Then
                ' Joining with AND means a row must meet every condition; a LIKE on one column and
                ' an '=' on another both have to hold.
                strSelectCmd &= " WHERE " & Join(strWhereParams.ToArray(), " AND ")
            End If

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection)
                'ADD PARAMETERS
                cmData.Parameters.AddRange(aspParams)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATASET
                    GetRecordLike = New DataSet()
                    ' No ORDER BY is added, so the rows come back in whatever order SQL Server
                    ' chooses.
                    daData.Fill(GetRecordLike, "aMaintenanceAdditional")
                End Using
            End Using

            'DATA DRIVEN PAGE NAVIGATION IS NOT ENABLED FOR THIS TABLE

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole table inside stTransaction and returns only its first row, or Nothing when
    ''' the table is empty; with no ORDER BY, which row counts as first is up to SQL Server.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        ' Presetting the result to Nothing is what the caller receives when no row is found;
        ' failures never return it, because they leave through the Throw statements.
        GetDataRow = Nothing

        ' Giving the command stTransaction is required when scConnection has a pending local
        ' transaction, and lets the read see rows written earlier in that same transaction;
        ' Nothing is accepted when the connection has no transaction.
        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(SELECT_COMMAND, scConnection, stTransaction)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    Using dtData As New DataTable("aMaintenanceAdditional")
                        ' Fill loads every returned row into dtData even though at most one is
                        ' handed back.
                        daData.Fill(dtData)
                        ' Only Rows(0) is returned and any further rows are dropped; callers that
                        ' need them all use GetDataTable instead.
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Runs the AND-joined equality filter of the parameter overload of GetRecord inside
    ''' stTransaction and returns the first matching row or Nothing. A call with only a connection
    ''' and a transaction binds to the two-argument overload above, since VB prefers an overload
    ''' that needs no ParamArray expansion.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing

        Try
            'DEFINE VARIABLES
            Dim spParam As SqlParameter
            Dim strSelectCmd As String

            'ADD EACH PARAMETER TO THE WHERE CLAUSE
            Dim strWhereParams As New List(Of String)

            'LOAD THE DATA
            strSelectCmd = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: a single @MaintenanceAdditionalID parameter yields the same WHERE
                ' clause as the Guid overload further down.
                strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereParams.Count > 0 Then
                ' With no parameters there is no WHERE clause, and the result is simply the first
                ' row of the whole table.
                strSelectCmd &= " WHERE " & Join(strWhereParams.ToArray(), " AND ")
            End If

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                'ADD PARAMETERS
                cmData.Parameters.AddRange(aspParams)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    Using dtData As New DataTable("aMaintenanceAdditional")
                        daData.Fill(dtData)
                        ' When several rows match, which one comes first is not fixed, because the
                        ' statement has no ORDER BY.
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE rule of GetRecordLike with the single-row, in-transaction return of
    ''' GetDataRow; a pattern such as "%" on a string column matches every non-null value, so the
    ''' first such row comes back.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing

        Try
            'DEFINE VARIABLES
            Dim spParam As SqlParameter
            Dim strSelectCmd As String

            'ADD EACH PARAMETER TO THE WHERE CLAUSE
            Dim strWhereParams As New List(Of String)

            'LOAD THE DATA
            strSelectCmd = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The same runtime-type test as GetRecordLike picks LIKE for strings and '=' for
                ' every other value.
                If TypeOf spParam.Value Is String Then
                    strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereParams.Add("[" & (spParam.ParameterName.Trim("@"c)) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereParams.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(strWhereParams.ToArray(), " AND ")
            End If

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                'ADD PARAMETERS
                cmData.Parameters.AddRange(aspParams)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    Using dtData As New DataTable("aMaintenanceAdditional")
                        daData.Fill(dtData)
                        ' Nothing here means no row met all the conditions as seen from inside
                        ' stTransaction.
                        If dtData.Rows.Count > 0 Then GetDataRowLike = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Looks up rows by MaintenanceAdditionalID inside stTransaction; a Guid argument picks this
    ''' overload, because a Guid cannot bind to the SqlParameter ParamArray.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid) As DataRow
        GetDataRow = Nothing

        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(SELECT_COMMAND, scConnection, stTransaction)
                'ADD PARAMETERS
                cmData.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    Using dtData As New DataTable("aMaintenanceAdditional")
                        daData.Fill(dtData)
                        ' A result of Nothing means no row has that ID as seen from within the
                        ' transaction, including rows inserted earlier in it.
                        If dtData.Rows.Count > 0 Then GetDataRow = dtData.Rows(0)
                    End Using
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of the table as a new DataTable named "aMaintenanceAdditional", read
    ''' inside stTransaction; an empty table gives a DataTable with no rows, never Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(SELECT_COMMAND, scConnection, stTransaction)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    GetDataTable = New DataTable("aMaintenanceAdditional")
                    ' Unlike the DataTable in GetDataRow, this one is not in a Using block,
                    ' because it is the return value and the caller owns it from here on.
                    daData.Fill(GetDataTable)
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Same unfiltered, in-transaction read as GetDataTable, with the rows ordered by the text
    ''' BuildOrderBy returns for strOrderBy; as in GetDataSetSort, the sort argument comes first in
    ''' the signature.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Try
            'LOAD THE DATA
            Const SELECT_COMMAND As String = _
                "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] ORDER BY "
            ' The constant already ends with "ORDER BY ", so only the column list from
            ' BuildOrderBy is appended.
            Dim strSelectCmd As String = SELECT_COMMAND & BuildOrderBy(strOrderBy)

            'CREATE THE COMMAND
            Using cmData As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                'CREATE THE DATAADAPTER
                Using daData As New SqlDataAdapter(cmData)
                    'FILL THE DATATABLE
                    GetDataTableSort = New DataTable("aMaintenanceAdditional")
                    ' The rows land in the table in the order the ORDER BY clause gives them.
                    daData.Fill(GetDataTableSort)
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            'RETHROW THE THREADABORTEXCEPTION
            Throw

        Catch exp As Exception
            'THROW A NEW EXCEPTION
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " & exp.Message, exp)
        End Try
    End Function

#End Region

End Class
