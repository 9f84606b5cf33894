' Reads rows of the aMaintenanceAdditional table over a caller-supplied SqlConnection into a
' DataTable or a DataSet. Each Shared function builds one SELECT with the same fixed column list.
' It may then add a WHERE clause, taken either from a single ID or from the names of the passed
' SqlParameter objects, and may append an ORDER BY that must first match OrderByPattern. A
' SqlDataAdapter then fills the result. The functions here read no field besides OrderByPattern,
' so they can be called in any order, and every failure except a thread abort reaches the caller
' as an ApplicationException that wraps the original error.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaMaintenanceAdditional

    ''' <summary>
    ''' Whole-string shape accepted for caller sort text: one or more comma-separated column
    ''' references. Each reference is a bare word or a [bracketed] name, optionally dotted into
    ''' parts, with an optional ASC or DESC. With IgnoreCase, "[MaintenanceAdditionalFleetNo] desc,
    ''' TransactionID" matches. "a(1)" fails because parentheses are outside the pattern, and an
    ''' empty or all-whitespace string fails because at least one name is required.
    ''' </summary>
    Private Const OrderByPattern As String = "^\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$"

#Region " Constructors "

#End Region

#Region " Methods "


#Region " Get Tables (Data Table) "

    ''' <summary>
    ''' Returns the filtered and sorted rows as a DataTable. Each SqlParameter becomes one AND-ed
    ''' condition on the column spelled like the parameter name without its '@'. String values are
    ''' compared with LIKE and all other values with =.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtTable As DataTable
        Dim strSql As String

        Try
            ' The sort text is checked before any SQL is built because it is appended verbatim
            ' rather than passed as a parameter. A mismatch, or a Nothing strOrderBy making
            ' Regex.IsMatch throw, is caught by the general Catch below, so the caller sees the
            ' wrapping ApplicationException with this error as its inner exception.
            If Not Regex.IsMatch(strOrderBy, OrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            Dim lstCriteria As New List(Of String)()
            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            For Each param In aspParams
                ' The parameter name supplies both the column name and the placeholder, so a name
                ' such as "MaintenanceAdditionalFleetNo" without '@' is rejected rather than
                ' producing SQL that would not bind.
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)

                ' Only a value whose runtime type is String takes the LIKE branch. The caller
                ' supplies any wildcards such as % in the value itself; without them LIKE matches
                ' the value as a pattern with no wildcard expansion.
                If TypeOf param.Value Is String Then
                    ' Trim removes '@' from both ends of the name, so
                    ' "@MaintenanceAdditionalFleetNo" yields "[MaintenanceAdditionalFleetNo] LIKE
                    ' @MaintenanceAdditionalFleetNo".
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & param.ParameterName)
                Else
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & param.ParameterName)
                End If
            Next

            ' With no parameters the list stays empty and no WHERE is added, so every row is
            ' returned. With two parameters, say one string and one Guid, the clause reads "WHERE
            ' [A] LIKE @A AND [B] = @B".
            If lstCriteria.Count > 0 Then strSql &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            ' ORDER BY comes after WHERE as SQL requires, so this append must stay after the
            ' criteria step.
            strSql &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlCommand(strSql, scConnection)

                ' The caller's own SqlParameter objects are attached to this command. SqlClient
                ' refuses to add a parameter already held by another command's collection, so each
                ' call needs freshly built parameters.
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' The table is named after the database table so its name matches the one the
                    ' DataSet variants give their filled table.
                    dtTable = New DataTable("aMaintenanceAdditional")

                    ' Fill opens the connection if it is closed and closes it again afterwards. An
                    ' already open connection is left open, which lets callers run several reads
                    ' on one open connection or inside their own transaction scope.
                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            ' Listed before the general Catch so a thread abort is rethrown unchanged instead of
            ' being wrapped as an ApplicationException.
            Throw
        Catch e As Exception
            ' The message prefix reads GetDataTable for every DataTable function in this file, so
            ' the inner exception, not the prefix, identifies which query failed.
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        ' Reached only when Fill succeeded, because every failure path throws, so the returned
        ' table is never Nothing. It may hold zero rows when nothing matched.
        Return dtTable

    End Function

    ''' <summary>
    ''' Fetches the rows whose MaintenanceAdditionalID equals the given Guid, returning an empty
    ''' DataTable rather than Nothing when no row matches.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        Dim dtTable As DataTable
        Dim strSql As String

        Try

            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using scmCommand As New SqlCommand(strSql, scConnection)

                ' AddWithValue infers the SQL type from the Guid, so the ID is sent as a
                ' uniqueidentifier parameter rather than as text in the statement.
                scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dtTable = New DataTable("aMaintenanceAdditional")

                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dtTable

    End Function

    ''' <summary>
    ''' Same ID lookup as GetDataTable, with a validated ORDER BY appended after the ID condition.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid) As DataTable

        Dim dtTable As DataTable
        Dim strSql As String

        Try
            ' Checked first, as in GetDataTableLikeSort, since strOrderBy is concatenated directly
            ' onto the SQL string below.
            If Not Regex.IsMatch(strOrderBy, OrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & strOrderBy

            Using scmCommand As New SqlCommand(strSql, scConnection)

                scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dtTable = New DataTable("aMaintenanceAdditional")

                    sdaAdapter.Fill(dtTable)

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dtTable

    End Function

#End Region 'Get Datatable


#Region " Get Datasets "

    ''' <summary>
    ''' Loads every row of the table, unfiltered and in whatever order the server returns, into a
    ''' new DataSet.
    ''' </summary>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try

            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            Using scmCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    dsDataSet = New DataSet()
                    ' Fill creates the DataTable inside the DataSet under the given name, so
                    ' callers read the rows through Tables("aMaintenanceAdditional").
                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")
                End Using
            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Unfiltered load into a DataSet, sorted by caller text that must first match OrderByPattern.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try
            If Not Regex.IsMatch(strOrderBy, OrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] ORDER BY " & strOrderBy

            Using scmCommand As New SqlCommand(strSql, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmCommand)
                    dsDataSet = New DataSet()
                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")
                End Using
            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function


    ''' <summary>
    ''' Exact-match filter: unlike GetDataSetLike, every parameter becomes an = condition whatever
    ''' its value type, so a string value containing % is compared literally.
    ''' </summary>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try
            Dim lstCriteria As New List(Of String)()
            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)

                ' Column name and placeholder both come from the parameter name. For example,
                ' "@TransactionID" becomes "[TransactionID] = @TransactionID".
                lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & param.ParameterName)
            Next

            ' An empty ParamArray adds no WHERE clause, so this overload then returns the whole
            ' table, the same as GetDataSet(scConnection).
            If lstCriteria.Count > 0 Then strSql &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            Using scmCommand As New SqlCommand(strSql, scConnection)

                ' The statement uses exactly the placeholder names collected above, so each added
                ' parameter binds to the condition built from its own name.
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dsDataSet = New DataSet()

                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Exact-match filter like the ParamArray GetDataSet overload, followed by the validated sort.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try
            ' Validation runs before any criteria are built, so a bad sort string fails even when
            ' the parameters are well formed.
            If Not Regex.IsMatch(strOrderBy, OrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            Dim lstCriteria As New List(Of String)()
            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)

                lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & param.ParameterName)
            Next

            If lstCriteria.Count > 0 Then strSql &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            ' Appended after WHERE so the sort applies to the filtered rows. A validated
            ' strOrderBy such as "MaintenanceAdditionalYear DESC" is added as written.
            strSql &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlCommand(strSql, scConnection)

                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dsDataSet = New DataSet()

                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Pattern filter into a DataSet: string values use LIKE, so "%Hilux%" for a model parameter
    ''' matches any model containing that text, while non-string values still use =.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try
            Dim lstCriteria As New List(Of String)()
            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)

                ' The branch follows the runtime type of Value, not SqlDbType, so a parameter
                ' typed NVarChar but holding a non-String value falls through to =.
                If TypeOf param.Value Is String Then
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & param.ParameterName)
                Else
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & param.ParameterName)
                End If
            Next

            ' Conditions are joined with AND only, so a row must satisfy every parameter. There is
            ' no way to request OR through this function.
            If lstCriteria.Count > 0 Then strSql &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            Using scmCommand As New SqlCommand(strSql, scConnection)

                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dsDataSet = New DataSet()

                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Combines the LIKE/= filter of GetDataSetLike with a validated ORDER BY, filling a DataSet
    ''' table named aMaintenanceAdditional.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try
            If Not Regex.IsMatch(strOrderBy, OrderByPattern, RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            Dim lstCriteria As New List(Of String)()
            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional]"

            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)

                ' As in GetDataSetLike, String values get LIKE and everything else gets =.
                If TypeOf param.Value Is String Then
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & param.ParameterName)
                Else
                    lstCriteria.Add("[" & param.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & param.ParameterName)
                End If
            Next

            If lstCriteria.Count > 0 Then strSql &= " WHERE " & Join(lstCriteria.ToArray(), " AND ")

            ' The sort text is appended only after the WHERE clause is complete and after
            ' strOrderBy passed the pattern check at the top of the Try.
            strSql &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlCommand(strSql, scConnection)

                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dsDataSet = New DataSet()

                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' DataSet form of the single-ID lookup. The filled table holds the matching row, or no rows
    ''' when the Guid is not present.
    ''' </summary>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid) As DataSet

        Dim dsDataSet As DataSet
        Dim strSql As String

        Try

            strSql = "SELECT [MaintenanceAdditionalID], [TransactionID], [MaintenanceAdditionalAssetLink], [MaintenanceAdditionalProject], [MaintenanceAdditionalProjectDetail], [MaintenanceAdditionalEmployee], [MaintenanceAdditionalFuelCard], [MaintenanceAdditionalFleetNo], [MaintenanceAdditionalOnHireDate], [MaintenanceAdditionalPartNo], [MaintenanceAdditionalCIVNo], [MaintenanceAdditionalDescription], [MaintenanceAdditionalModel], [MaintenanceAdditionalVIN], [MaintenanceAdditionalYear], [MaintenanceAdditionalRegPlate], [MaintenanceAdditionalChassisNo], [MaintenanceAdditionalEngineNo], [MaintenanceAdditionalSerialNo], [MaintenanceAdditionalRegoDate], [MaintenanceAdditionalCalibration], [MaintenanceAdditionalPlantLocation], [MaintenanceAdditionalServiceType], [MaintenanceAdditionalServiceInterval], [MaintenanceAdditionalLastServiceHr], [MaintenanceAdditionalLastServiceKm], [MaintenanceAdditionalLastServiceDate], [MaintenanceAdditionalNextServiceDue], [MaintenanceAdditionalCurrentHr], [MaintenanceAdditionalCurrentKm], [MaintenanceAdditionalServiceRequired], [MaintenanceAdditionalComment] FROM [aMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using scmCommand As New SqlCommand(strSql, scConnection)

                ' The placeholder name here must match "@MaintenanceAdditionalID" in the SQL text
                ' above, or execution fails for lack of a bound value.
                scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    dsDataSet = New DataSet()

                    ' The result is a new DataSet holding one table named aMaintenanceAdditional,
                    ' matching the name used by every other DataSet function in this file.
                    sdaAdapter.Fill(dsDataSet, "aMaintenanceAdditional")

                End Using

            End Using

        Catch eThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""aMaintenanceAdditional"": " _
               & e.Message, e)
        End Try

        Return dsDataSet

    End Function

#End Region 'Get Dataset

#End Region ' Methods

End Class
