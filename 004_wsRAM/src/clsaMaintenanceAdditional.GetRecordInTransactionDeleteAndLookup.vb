Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaMaintenanceAdditional

#Region "Select Statements"

    ''' <summary>
    ''' Retrieves a record from the table based on the passed parameters.
    ''' The "LIKE" operator is used and so wildcards can be used in string condition values.
    ''' </summary>
    ''' <param name="scConnection">Open connection</param>
    ''' <param name="stTransaction">Open Transaction object if the query is part of a transaction, else Nothing</param>
    ''' <param name="aspParams">Conditional SQL parameters.</param>
    ''' <returns>A dataset containing the record found</returns>
    Friend Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' The column list and the WHERE fragments are built separately, so the WHERE clause is
        ' appended only when at least one parameter was passed.
        Dim strSQL As String
        ' Holds one "[Column] op @Param" fragment per parameter; the fragments are later joined
        ' with AND, so every condition must hold for a row to be returned.
        Dim strWhereConditions As New Generic.List(Of String)

        Try

            ' The FROM clause ends the string with no WHERE, because the conditions are appended
            ' after the loop.
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                   & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                   & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                   & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                   & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                   & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                   & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            ' If no parameters are passed, the loop adds nothing, no WHERE is appended, and the
            ' whole table is returned.
            For Each spParam As SqlParameter In aspParams

                ' The column name is taken from the parameter name after the @, so a name without
                ' the prefix is rejected before any SQL is built.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings go through LIKE, so % and _ in the value act as wildcards. For example,
                ' @MaintenanceAdditionalFleetNo with value "FL%" becomes
                ' [MaintenanceAdditionalFleetNo] LIKE @MaintenanceAdditionalFleetNo and matches
                ' every fleet number starting with FL. Guids, dates and numbers use = instead.
                If TypeOf spParam.Value Is String Then
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If

            Next

            ' Two parameters give "... WHERE [A] LIKE @A AND [B] = @B".
            If strWhereConditions.Count > 0 Then strSQL &= " WHERE " & Join(strWhereConditions.ToArray, " AND ")

            ' A stTransaction of Nothing runs the command outside any transaction. When one is
            ' passed, it must belong to scConnection.
            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The caller's own parameter objects are bound, so each placeholder written into
                ' the WHERE clause finds its value under the same name.
                cmSQLCommand.Parameters.AddRange(aspParams)

                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)

                    ' Fill leaves an already open connection open, so the caller keeps ownership
                    ' of scConnection and its transaction.
                    GetDataSetLike = New DataSet
                    ' Naming the DataTable lets callers read the result as
                    ' Tables("aMaintenanceAdditional"), which is the same name used by every
                    ' select in this class.
                    daSQLDataAdapter.Fill(GetDataSetLike, "aMaintenanceAdditional")

                End Using

            End Using

        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so it is not turned into the ApplicationException
            ' below.
            Throw

        Catch ex As Exception
            ' The original exception is kept as InnerException, so the SQL error details survive
            ' the rewrap.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves a record from the table based on the passed parameters.
    ''' The "LIKE" operator is used and so wildcards can be used in string condition values.
    ''' </summary>
    ''' <param name="scConnection">Open connection</param>
    ''' <param name="stTransaction">Open Transaction object if the query is part of a transaction, else Nothing</param>
    ''' <param name="aspParams">Conditional SQL parameters.</param>
    ''' <returns>A sorted dataset containing the record(s) found</returns>
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Builds the same filtered query as GetDataSetLike, then appends an ORDER BY taken from
        ' strOrderBy.
        Dim strSQL As String
        Dim strWhereConditions As New Generic.List(Of String)

        Try

            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                   & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                   & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                   & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                   & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                   & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                   & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            ' The parameters are handled exactly as in GetDataSetLike: string values use LIKE and
            ' all other values use =.
            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If

            Next

            ' The WHERE clause is appended before the ORDER BY, which the SQL syntax requires.
            If strWhereConditions.Count > 0 Then strSQL &= " WHERE " & Join(strWhereConditions.ToArray, " AND ")

            ' Only column names, brackets, commas and sort directions are allowed in the ORDER BY clause
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' Because this throws inside the Try, the caller sees it wrapped by the generic
                ' handler below.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' A strOrderBy of Nothing, empty or only spaces leaves the rows unsorted. Otherwise
            ' the already validated text is appended unchanged.
            If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length > 0 Then strSQL &= " ORDER BY " & strOrderBy

            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                cmSQLCommand.Parameters.AddRange(aspParams)

                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)

                    GetDataSetLikeSort = New DataSet
                    daSQLDataAdapter.Fill(GetDataSetLikeSort, "aMaintenanceAdditional")

                End Using

            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Selects a single record from the table.  The returned data is stored in a new dataset.
    ''' </summary>
    ''' <param name="guidMaintenanceAdditionalID">The row's key value.</param>
    ''' <returns>A Dataset with one row on success: the record.</returns>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid) As DataSet
        ' Looks up one row by its key. If no row has that key, the DataSet still holds an empty
        ' aMaintenanceAdditional table rather than returning Nothing.
        Try

            ' The key comparison is hard-coded to = with a single bound parameter, so no name
            ' checks are needed here.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                                & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                                & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                                & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                                & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                                & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                                & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' Passing stTransaction lets the read see uncommitted changes made earlier in the same
            ' transaction.
            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the record's key
                cmSQLCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                ' The adapter runs only the SELECT, and disposing it does not close scConnection.
                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)
                    GetDataSet = New DataSet
                    daSQLDataAdapter.Fill(GetDataSet, "aMaintenanceAdditional")
                End Using
            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Selects a single record from the table.  The returned data is stored in a new dataset.
    ''' </summary>
    ''' <param name="guidMaintenanceAdditionalID">The row's key value.</param>
    ''' <returns>A Dataset with one row on success: the record.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid) As DataSet
        ' Runs the same key query as GetDataSet. The only difference is the prefix of its error
        ' message.
        Try

            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                                & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                                & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                                & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                                & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                                & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                                & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' The key is bound as a Guid parameter, so it is compared as a uniqueidentifier rather
            ' than as text.
            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the record's key
                cmSQLCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)
                    GetRecord = New DataSet
                    daSQLDataAdapter.Fill(GetRecord, "aMaintenanceAdditional")
                End Using
            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetRecordLike, every condition here uses =, including string values, so % and _ are
    ''' matched literally.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String

            Dim strWhereConditions As New Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                   & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                   & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                   & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                   & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                   & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                   & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            ' With an empty parameter array, the loop adds nothing and every row in the table is
            ' returned.
            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim("@") strips the @ from both ends of the name. "@TransactionID" becomes
                ' "[TransactionID] = @TransactionID".
                strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)

            Next

            If strWhereConditions.Count > 0 Then strSQL &= " WHERE " & Join(strWhereConditions.ToArray, " AND ")

            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The placeholders in the WHERE clause are the parameter names themselves, so the
                ' bound values line up one for one.
                cmSQLCommand.Parameters.AddRange(aspParams)

                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)

                    GetRecord = New DataSet
                    daSQLDataAdapter.Fill(GetRecord, "aMaintenanceAdditional")

                End Using

            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Builds the same query as GetDataSetLike: strings are matched with LIKE, other values with =,
    ''' and all conditions are joined by AND.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try

            Dim strSQL As String
            Dim strWhereConditions As New Generic.List(Of String)

            strSQL = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], " _
                   & "[MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], " _
                   & "[MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], " _
                   & "[MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], " _
                   & "[MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], " _
                   & "[MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], " _
                   & "[MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"
            ' Each parameter contributes one condition, and the column it targets is its name
            ' without the @.
            For Each spParam As SqlParameter In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereConditions.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If

            Next

            If strWhereConditions.Count > 0 Then strSQL &= " WHERE " & Join(strWhereConditions.ToArray, " AND ")

            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' After AddRange, each parameter object belongs to this command's collection.
                cmSQLCommand.Parameters.AddRange(aspParams)

                Using daSQLDataAdapter As New SqlDataAdapter(cmSQLCommand)

                    GetRecordLike = New DataSet
                    daSQLDataAdapter.Fill(GetRecordLike, "aMaintenanceAdditional")

                End Using

            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetRecord: Error retrieving data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Function

#End Region

    ''' <summary>
    ''' Opens and closes its own connection, so the delete commits on its own and is not part of any
    ''' transaction the caller holds.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidMaintenanceAdditionalID As Guid)
        Try

            Dim strSQL As String = "DELETE FROM [aMaintenanceAdditional] WHERE " _
                                & "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            ' The connection string comes from ApplicationVariables.gConnectionString rather than
            ' from a caller-supplied connection.
            Using cnSQLConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                cnSQLConnection.Open()

                Using cmSQLCommand As New SqlCommand(strSQL, cnSQLConnection)
                    cmSQLCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                    ' The affected-row count is ignored, so deleting a key that does not exist
                    ' completes without error.
                    cmSQLCommand.ExecuteNonQuery()
                End Using

                cnSQLConnection.Close()
            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.Delete: Error deleting data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's already open connection without a transaction. If that connection has a
    ''' pending local transaction, ADO.NET refuses to execute the command, and the three-argument
    ''' overload must be used instead.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid)
        Try

            Dim strSQL As String = "DELETE FROM [aMaintenanceAdditional] WHERE " _
                        & "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                cmSQLCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                ' Nothing happens if no row has the key, because the return value of
                ' ExecuteNonQuery is not checked.
                cmSQLCommand.ExecuteNonQuery()
            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.Delete: Error deleting data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the delete in stTransaction, so it is undone if the caller rolls that transaction
    ''' back.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid)
        Try

            Dim strSQL As String = "DELETE FROM [aMaintenanceAdditional] WHERE " _
                        & "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using cmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmSQLCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                cmSQLCommand.ExecuteNonQuery()
            End Using

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.Delete: Error deleting data " _
                                         & "from table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Looksup a single datarow from the passed datatable based on the passed parameters.
    ''' </summary>
    ''' <param name="dtTable">Datatable containing the records to be filtered</param>
    ''' <param name="aspParams">Conditional SQL parameters.</param>
    ''' <returns>Found DataRow, Nothing otherwise</returns>
    ''' <remarks>This does not require a connection object and does not operate on the database.</remarks>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Each entry becomes a DataColumn filter term "Column = value", and the entries are joined
        ' with AND before calling Select.
        Dim strFilterConditions As New Generic.List(Of String)

        Try
            ' With no parameters, the joined filter is an empty string, and Select then returns
            ' every row, so the first row of the table comes back.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Create a filter condition based on the passed value's
                ' data type. 
                ' If the value is a STRING, we need single quotes, else the data value needs to be written as it appears.
                If TypeOf spParam.Value Is String Then
                    ' Embedded single quotes are doubled, so "O'Brien" becomes Name = 'O''Brien'
                    ' and stays a valid string literal in the filter.
                    strFilterConditions.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' The Boolean is written as its text form in quotes, such as Col = 'True',
                    ' which the filter converts when it compares against a Boolean column.
                    strFilterConditions.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The invariant format writes the date between # marks in month/day/year
                    ' order, which the filter parser reads the same way on any machine culture.
                    strFilterConditions.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant number format always uses a period as the decimal separator,
                    ' so 1.5 stays "= 1.5" even where the local culture would write a comma.
                    ' String values were already handled above, so only non-string numeric types
                    ' reach this branch.
                    strFilterConditions.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type, such as a Guid, has no filter form here, so it throws, and
                    ' the handler below wraps the exception.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select works only on rows already in dtTable. A filter naming a column that the
            ' table lacks raises an error that is wrapped below.
            Dim foundRows() As DataRow = dtTable.Select(String.Join(" AND ", strFilterConditions.ToArray))

            ' An empty match returns Nothing, so callers must check for Nothing rather than catch
            ' an exception.
            If foundRows Is Nothing OrElse foundRows.Length = 0 Then
                Return Nothing
            Else
                ' When several rows match, only the first one Select returns is used and the rest
                ' are ignored.
                Return foundRows(0)
            End If

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.LookupDataRowFromTable: Error filtering data " _
                                      & "in table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters records from the passed data table based on the passed parameters.
    ''' </summary>
    ''' <param name="dtTable">Datatable containing the records to be filtered</param>
    ''' <param name="aspParams">Conditional SQL parameters.</param>
    ''' <returns>A DataTable.  If an error occurs, an exception is thrown.</returns>
    ''' <remarks>This does not require a connection object and does not operate on the database.</remarks>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Builds filter terms with the same rules as LookupDataRowFromTable but returns every
        ' match, not just the first.
        Dim strFilterConditions As New Generic.List(Of String)

        Try

            ' Clone copies only the columns and constraints, so the result starts empty and is
            ' returned empty when nothing matches.
            LookupDataTableFromTable = dtTable.Clone()

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Create a filter condition based on the passed value's
                ' data type. 
                ' If the value is a STRING, we need single quotes, else the data value needs to be written as it appears.
                If TypeOf spParam.Value Is String Then
                    ' Quotes inside the string are doubled so the value cannot end the filter
                    ' literal early.
                    strFilterConditions.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    strFilterConditions.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The date is written with invariant formatting, as in LookupDataRowFromTable,
                    ' so the filter reads the same way in any culture.
                    strFilterConditions.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    strFilterConditions.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters, the filter is empty, so every row is selected and the result
            ' becomes a full copy of dtTable.
            Dim foundRows() As DataRow = dtTable.Select(String.Join(" AND ", strFilterConditions.ToArray))

            ' Select returns an empty array rather than Nothing when nothing matches, so this
            ' check only guards the loop.
            If foundRows IsNot Nothing Then
                For Each drRow As DataRow In foundRows
                    ' ImportRow copies each row's values and row state into the clone, so the rows
                    ' in dtTable stay attached to their own table.
                    LookupDataTableFromTable.ImportRow(drRow)
                Next
            End If

        Catch tae As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.LookupDataTableFromTable: Error filtering data " _
                                      & "in table ""aMaintenanceAdditional"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Re-points every row with TransactionID lngTransactionID to lngNewTransactionID in one
    ''' statement. For example, all rows with 5 become 9, and no rows change if none carry 5.
    ''' </summary>
    Friend Shared Sub UpdateTransactionID(ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long, ByVal lngNewTransactionID As Long)

        ' The table and columns are unbracketed here, unlike the other statements in this class,
        ' but they name the same table and column.
        Dim strSQL As String = "UPDATE aMaintenanceAdditional SET TransactionID = @NewTransactionID WHERE(TransactionID = @TransactionID)"

        Using cmSQLCommand As New SqlCommand(strSQL, scConnection)

            ' Both values are bound as Long, so they are sent as bigint parameters.
            cmSQLCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
            cmSQLCommand.Parameters.AddWithValue("@NewTransactionID", lngNewTransactionID)

            ' This runs without a transaction and without a Try block, so a SqlException reaches
            ' the caller unwrapped, and the connection must not have a pending local transaction.
            cmSQLCommand.ExecuteNonQuery()

        End Using

    End Sub

End Class
