' Reads rows of the eaAssetType table into DataTables or DataSets, deletes rows by AssetTypeID,
' and filters rows already held in memory. Every read selects the same thirteen columns on a
' caller-supplied connection and optional transaction. Filters come either from a single ID or
' from SqlParameters whose names, minus the leading @, double as column names. Sort text is
' checked against a pattern before it is appended as ORDER BY. Read results land in a table named
' eaAssetType, which the two Lookup functions can then search without another round trip.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clseaAssetType

#Region " Table Retrieval "

    ''' <summary>
    ''' Returns one DataTable named eaAssetType holding the rows whose AssetTypeID equals
    ''' lngAssetTypeID, optionally ordered. stTransaction may be Nothing; when it is set, it must
    ''' belong to scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal lngAssetTypeID As Long) As DataTable
        Try
            ' The sort text is joined straight into the SQL, so it may hold only a comma-separated list
            ' of column names, each with an optional ASC or DESC, e.g. "[AssetTypeName] DESC,
            ' [AssetTypeID]". Anything else throws before a query is sent.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            ' ORDER BY is appended only when the text has non-whitespace content. Nothing, "" or "
            ' " all give an unsorted query; whitespace passes the pattern because the whole list
            ' in it is optional.
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using sqlcmdGetTable As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the parameter type from the Long, so the ID is sent as
                ' bigint.
                sqlcmdGetTable.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                Using sqldaGetTable As New SqlClient.SqlDataAdapter(sqlcmdGetTable)
                    ' Assigning to the function name sets the return value. When no row matches,
                    ' Fill leaves the table empty rather than Nothing.
                    GetDataTableSort = New DataTable("eaAssetType")
                    sqldaGetTable.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged. Every other error is wrapped in an
            ' ApplicationException that names the method and table and keeps the original as
            ' InnerException.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row of eaAssetType, unfiltered and unsorted, into a new DataSet under a table
    ''' named eaAssetType, so callers read it through Tables("eaAssetType").
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Try
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSet = New DataSet
                    ' Fill adds the eaAssetType table to the DataSet and creates its columns from
                    ' the result set.
                    sqldaGetSet.Fill(GetDataSet, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the unfiltered GetDataSet, with optional ORDER BY text checked by the same
    ''' pattern as in GetDataTableSort before any command is built. For example, "AssetTypeName
    ''' DESC, AssetTypeID" passes, while "AssetTypeName;" is rejected because ';' is not allowed.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        Try
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSetSort = New DataSet
                    sqldaGetSet.Fill(GetDataSetSort, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                ' The check runs before any SQL is sent, so a badly named parameter fails at once
                ' instead of producing a placeholder that does not match.
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                ' Trim removes @ from both ends of the name, and the result is placed in brackets
                ' as the column name.
                asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached to this command. ADO.NET lets
                ' a parameter belong to only one parameter collection at a time.
                sqlcmdGetSet.Parameters.AddRange(aspParams)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSet = New DataSet
                    sqldaGetSet.Fill(GetDataSet, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the equality filter of the parameter overload of GetDataSet, then optional sort text.
    ''' The WHERE clause is built first and ORDER BY is appended after it, which keeps the clauses
    ''' in the order SQL requires.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            ' Validation runs after the WHERE clause is assembled but before the command is
            ' created, so an invalid sort never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetSet.Parameters.AddRange(aspParams)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSetSort = New DataSet
                    sqldaGetSet.Fill(GetDataSetSort, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetDataSet, except that parameters holding a String are
    ''' matched with LIKE. The caller puts any % or _ wildcards in the value itself; other values
    ''' still use =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType, so a numeric string such as "42" is still compared with LIKE.
                If TypeOf sPar.Value Is String Then
                    ' For example, @AssetTypeName with the value "Drill%" gives [AssetTypeName]
                    ' LIKE @AssetTypeName and matches names that start with Drill. Without
                    ' wildcards, LIKE acts as an equality test, apart from the special characters
                    ' %, _ and [.
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sPar.ParameterName)
                Else
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
                End If
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetSet.Parameters.AddRange(aspParams)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSetLike = New DataSet
                    sqldaGetSet.Fill(GetDataSetLike, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filter of GetDataSetLike with the checked, optional ORDER BY of
    ''' GetDataSetSort, the WHERE clause coming first.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, _
                                              ByVal scConnection As SqlClient.SqlConnection, _
                                              ByVal stTransaction As SqlClient.SqlTransaction, _
                                              ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                If TypeOf sPar.Value Is String Then
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sPar.ParameterName)
                Else
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
                End If
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetSet.Parameters.AddRange(aspParams)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSetLikeSort = New DataSet
                    sqldaGetSet.Fill(GetDataSetLikeSort, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query and returns the same result shape as GetRecord by ID; the two differ
    ''' only in the method name in their error messages.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal lngAssetTypeID As Long) As DataSet
        Try
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
            Using sqlcmdGetSet As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetSet.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                Using sqldaGetSet As New SqlClient.SqlDataAdapter(sqlcmdGetSet)
                    GetDataSet = New DataSet
                    sqldaGetSet.Fill(GetDataSet, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads the rows whose AssetTypeID equals the given ID into a DataSet table named eaAssetType.
    ''' No matching row gives an empty table, not an exception.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                           ByVal stTransaction As SqlClient.SqlTransaction, _
                                           ByVal lngAssetTypeID As Long) As DataSet
        Try
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
            Using sqlcmdGetRecord As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetRecord.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                Using sqldaGetRecord As New SqlClient.SqlDataAdapter(sqlcmdGetRecord)
                    GetRecord = New DataSet
                    sqldaGetRecord.Fill(GetRecord, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the equality filter from parameter names as in GetDataSet. Nothing limits the result
    ''' to one row, so every match is returned.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            Using sqlcmdGetRecord As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetRecord.Parameters.AddRange(aspParams)
                Using sqldaGetRecord As New SqlClient.SqlDataAdapter(sqlcmdGetRecord)
                    GetRecord = New DataSet
                    sqldaGetRecord.Fill(GetRecord, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses LIKE for String values and = for all others, as GetDataSetLike does, and returns the
    ''' rows in a DataSet.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, _
                                     ByVal stTransaction As SqlClient.SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim asWhere As New List(Of String)
            Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                If TypeOf sPar.Value Is String Then
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sPar.ParameterName)
                Else
                    asWhere.Add("[" & sPar.ParameterName.Trim(New Char() {"@"c}) & "] = " & sPar.ParameterName)
                End If
            Next
            If asWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If
            Using sqlcmdGetRecord As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdGetRecord.Parameters.AddRange(aspParams)
                Using sqldaGetRecord As New SqlClient.SqlDataAdapter(sqlcmdGetRecord)
                    GetRecordLike = New DataSet
                    sqldaGetRecord.Fill(GetRecordLike, "eaAssetType")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Deletes on a connection of its own, built from gConnectionString, so the delete cannot take
    ''' part in a caller's transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngAssetTypeID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
            Using sqlcnDelete As New SqlClient.SqlConnection(gConnectionString)
                sqlcnDelete.Open()
                Using sqlcmdDelete As New SqlClient.SqlCommand(strSQL, sqlcnDelete)
                    sqlcmdDelete.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                    ' The affected-row count is discarded, so deleting an ID that does not exist
                    ' finishes without error.
                    sqlcmdDelete.ExecuteNonQuery()
                End Using
                ' The Using block disposes the connection in any case, even when ExecuteNonQuery
                ' throws; Close only releases it earlier on the normal path.
                sqlcnDelete.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.Delete: Error deleting data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a caller-supplied open connection without a transaction. If that connection has a
    ''' pending local transaction, SqlCommand refuses to execute, and the three-argument overload
    ''' must be used instead.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal lngAssetTypeID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
            Using sqlcmdDelete As New SqlClient.SqlCommand(strSQL, scConnection)
                sqlcmdDelete.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                sqlcmdDelete.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.Delete: Error deleting data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the delete in stTransaction, so it is committed or rolled back together with the
    ''' caller's other work on scConnection.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal lngAssetTypeID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
            Using sqlcmdDelete As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                sqlcmdDelete.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)
                sqlcmdDelete.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.Delete: Error deleting data from table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Searches a DataTable that is already loaded, not the database, and returns the first
    ''' matching row or Nothing. Parameter names without @ are used unbracketed as column names in a
    ''' DataTable.Select filter, so each must be a plain column name. The conditions are joined with
    ''' AND; with no parameters the filter is empty and Select returns every row.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
                                                  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim asSelect As New List(Of String)
        Try
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                ' Strings are tested before numbers, so a numeric string such as "7" is compared
                ' as quoted text.
                If TypeOf sPar.Value Is String Then
                    ' Single quotes are doubled to suit the filter syntax, so Rack 'A' becomes
                    ' 'Rack ''A'''.
                    asSelect.Add(sPar.ParameterName.Substring(1) & " = '" & CStr(sPar.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sPar.Value Is Boolean Then
                    ' CStr of a Boolean gives True or False, which is written in quotes, as in
                    ' AssetTypeIsActive = 'True'.
                    asSelect.Add(sPar.ParameterName.Substring(1) & " = '" & CStr(CBool(sPar.Value)) & "'")
                ElseIf TypeOf sPar.Value Is DateTime Then
                    ' Dates go between # marks and are formatted with the invariant culture, so
                    ' the filter text does not depend on the machine's regional settings.
                    asSelect.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sPar.ParameterName.Substring(1) & " = #{0}#", sPar.Value))
                ElseIf IsNumeric(sPar.Value) Then
                    ' The invariant number format keeps the decimal separator a period, so 2.5
                    ' stays "AssetTypeWeight = 2.5" even under cultures that write 2,5.
                    asSelect.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, sPar.ParameterName.Substring(1) & " = {0}", sPar.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & sPar.Value.GetType.ToString & "' on field [" & sPar.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With a single parameter, the joined filter contains no AND at all.
            Dim adrSelect() As DataRow = dtTable.Select(String.Join(" AND ", asSelect.ToArray))
            If adrSelect Is Nothing OrElse adrSelect.Length = 0 Then Return Nothing
            Return adrSelect(0)
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.LookupDataRowFromTable: Error filtering data in table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the filter the same way as LookupDataRowFromTable, but copies every matching row into
    ''' a new table with the source's schema and leaves the source table as it is.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim asSelect As New List(Of String)
        Try
            ' Clone copies columns and constraints without rows, so the result is an empty table
            ' of the same shape even when nothing matches.
            LookupDataTableFromTable = dtTable.Clone()
            For Each sPar As SqlClient.SqlParameter In aspParams
                If Not sPar.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sPar.ParameterName)
                If TypeOf sPar.Value Is String Then
                    asSelect.Add(sPar.ParameterName.Substring(1) & " = '" & CStr(sPar.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sPar.Value Is Boolean Then
                    asSelect.Add(sPar.ParameterName.Substring(1) & " = '" & CStr(CBool(sPar.Value)) & "'")
                ElseIf TypeOf sPar.Value Is DateTime Then
                    asSelect.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sPar.ParameterName.Substring(1) & " = #{0}#", sPar.Value))
                ElseIf IsNumeric(sPar.Value) Then
                    asSelect.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, sPar.ParameterName.Substring(1) & " = {0}", sPar.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & sPar.Value.GetType.ToString & "' on field [" & sPar.ParameterName.Substring(1) & "]")
                End If
            Next
            Dim adrySelect() As DataRow = dtTable.Select(String.Join(" AND ", asSelect.ToArray))
            If adrySelect IsNot Nothing Then
                For Each drSelect As DataRow In adrySelect
                    ' ImportRow copies each row's values and row state into the clone; the rows in
                    ' dtTable stay where they are.
                    LookupDataTableFromTable.ImportRow(drSelect)
                Next
            End If
            ' Exit Function returns the table held in the function-name variable.
            Exit Function
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAssetType.LookupDataTableFromTable: Error filtering data in table ""eaAssetType"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
