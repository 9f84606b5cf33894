' Loads rows of the eaMaintenanceAdditional table into a caller's DataSet through shared overloads
' that differ in three ways: how rows are filtered (not at all, by equality per parameter, by LIKE
' for string parameters, or by primary key), whether a checked ORDER BY is appended, and which
' connection runs the query (a new one built from the application connection string, the caller's
' connection, or the caller's connection plus transaction). Each overload builds one SELECT over
' the same eight columns and runs it through a SqlDataAdapter into the DataSet table named
' eaMaintenanceAdditional. Any failure except a thread abort is rethrown as an
' ApplicationException that keeps the original as its inner exception. In the filter overloads,
' each parameter's name supplies both the column name and the bound value, so parameter names must
' match column names.
Option Strict On
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework.Security
Imports Infragistics.Win

Partial Friend NotInheritable Class clseaMaintenanceAdditional


#Region "clseaMaintenanceAdditional Methods"

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table, filtered by the given parameters.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' The WHERE clause is built from the names of the parameters, not their values. For
        ' example, @AssetID and @AdditionalGroupID produce "WHERE [AssetID] = @AssetID AND
        ' [AdditionalGroupID] = @AdditionalGroupID". With no parameters, no WHERE is added and
        ' every row of the table is loaded.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                ' The check runs before any connection is opened, so a badly named parameter fails
                ' fast. The ApplicationException raised here is caught by the general Catch below
                ' and wrapped a second time, so callers see it as the InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim("@"c) strips '@' from both ends of the name, so "@AssetID" becomes the
                ' column name "AssetID" in brackets. The original name stays on the right-hand
                ' side so that it binds to the same SqlParameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' All conditions are combined with AND, so each extra parameter narrows the result and
            ' no parameter combination can widen it.
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' The connection belongs to this method alone. The Using block disposes it, which also
            ' closes it when Fill or Open throws.
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter objects are attached to this command as they are.
                    ' A SqlParameter can belong to only one parameter collection at a time, so
                    ' pass objects that are not already held by another command.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        ' Fill creates the DataTable if the DataSet lacks it and otherwise adds to
                        ' the existing rows rather than replacing them. If the table has a primary
                        ' key, incoming rows with a matching key update the existing rows instead
                        ' of being duplicated.
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                ' Closing here releases the connection as soon as the fill succeeds. The enclosing
                ' Using still covers the failure paths.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged, so that a thread abort is not disguised
            ' as a data error by the wrapping Catch below.
            Throw
        Catch ex As System.Exception
            ' Every other failure (a bad parameter name, a rejected sort, connection or SQL
            ' errors) is wrapped with the table name and the original message. The original
            ' exception is kept as InnerException.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table, filtered by the given parameters and sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' The filter is built exactly as in the unsorted parameter overload. The sort text is
        ' appended after the WHERE clause, because SQL requires ORDER BY to come last.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            ' The name check happens before the sort check, so a bad parameter name is reported
            ' even when the sort text is also invalid.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ValidatedOrderBy either returns the text unchanged or throws ArgumentException. It
            ' runs before the connection opens, so a rejected sort never reaches the server and
            ' surfaces as the wrapped ApplicationException below.
            strSQL = strSQL & " ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' As with the unsorted overload, the parameters passed in are attached to this
                    ' command directly, so each call needs parameter objects not yet owned by
                    ' another command.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        ' Rows arrive in the requested order. When the target table already holds
                        ' rows, the new rows are added after the existing ones, so the DataTable
                        ' as a whole is not guaranteed to be sorted.
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table, matching string parameters with LIKE.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' Works like the equality overload, except that a parameter whose Value is a String is
        ' compared with LIKE. The caller therefore supplies any wildcards. For example,
        ' @AdditionalNote set to "%pump%" yields "[AdditionalNote] LIKE @AdditionalNote" and
        ' matches notes containing "pump", while "pump" without wildcards matches only that exact
        ' text.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen from the runtime type of Value. A Guid, date or number
                ' falls through to "=", and so does DBNull.Value; "column = NULL" matches no rows
                ' under standard ANSI_NULLS behaviour.
                If TypeOf spParam.Value Is String Then
                    ' Characters such as '%', '_' and '[' inside a string value act as LIKE
                    ' pattern characters. Callers who want them matched literally must escape them
                    ' inside the value.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Mixed filters are joined with AND. For example, @AssetID (a Guid) and
            ' @AdditionalNote ("A%") give "WHERE [AssetID] = @AssetID AND [AdditionalNote] LIKE
            ' @AdditionalNote".
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter instances whose names built the WHERE text are bound
                    ' here, so the placeholders and the bound values always line up one to one.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table, matching string parameters with LIKE, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' Combines the LIKE filtering of FillLike with the ORDER BY handling of FillSort. The
        ' WHERE clause is built first and the checked sort text is appended last.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values select LIKE and all other values select "=", exactly as in
                ' FillLike.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' If the sort text fails the check, the ArgumentException is raised here, after the
            ' filter string is built but before any database work starts.
            strSQL = strSQL & " ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        ' Rows are added to, or merged into, the existing eaMaintenanceAdditional
                        ' DataTable, just as in the other overloads.
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table with the record of the given primary key.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal guidMaintenanceAdditionalID As System.Guid)
        ' Selects at most one row, because the filter is on MaintenanceAdditionalID with a fixed
        ' parameter name, so no parameter-name checks are needed. When no row has that ID, the
        ' DataTable is still created if it is missing, but no rows are added.
        Try
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the UniqueIdentifier SQL type from the Guid argument, so
                    ' the key is compared as a GUID rather than as text.
                    objCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                ' The connection is opened and closed inside this call, so no connection state
                ' survives between calls.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table with the record of the given primary key, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal guidMaintenanceAdditionalID As System.Guid)
        ' The sort text is appended after the fixed key filter, and ValidatedOrderBy still runs
        ' before the connection opens. Because the key filter returns at most one row, the order
        ' does not change the result, but an invalid sort string still makes the call fail.
        Try
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using scConnection As New System.Data.SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is bound the same way as in the unsorted key overload, so both
                    ' overloads match the same record.
                    objCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                    Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                        objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                    End Using
                End Using
                ' The explicit Close mirrors the unsorted overload; the Using block disposes the
                ' connection on every path.
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection)
        ' Loads every row of the table using the caller's connection. The method never opens,
        ' closes or disposes that connection, so its lifetime stays with the caller. If the
        ' connection is closed, SqlDataAdapter.Fill opens it for the query and closes it again
        ' afterwards; if it is open, it is left open.
        Try
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            ' No transaction is assigned to the command. If a local transaction is pending on this
            ' connection, SqlCommand refuses to execute, and the transaction overloads further
            ' down must be used instead.
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' Without a filter, every row in the table is added to, or merged into, the
                    ' DataTable, so the result grows with the size of the table.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped here too. Because the connection is not owned
            ' by this method, a failure leaves the connection in whatever state it was in before
            ' the call.
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection)
        ' Loads every row through the caller's connection, ordered by the checked sort text. There
        ' is no WHERE clause, so ORDER BY directly follows the table name.
        Try
            ' ValidatedOrderBy is evaluated while the string is built, so an invalid sort throws
            ' before the command is even created.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' The adapter opens the caller's connection only if it is closed, so a
                    ' connection that is already open is left open when the method returns.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection, filtered by the given parameters.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' The filter is built exactly as in the first parameter overload, but the query runs on
        ' the caller's connection. That lets several fills share one connection without opening
        ' and closing it each time.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                ' The name check runs before the caller's connection is used, so a rejected name
                ' leaves the connection untouched.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@AssetID" becomes "[AssetID] = @AssetID". Any name whose text after the '@' is
                ' not a real column is rejected by SQL Server at execution time.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The attached parameters stay in this command's collection, so the caller should
                ' not hand the same SqlParameter objects to another command in the same call
                ' sequence.
                objCommand.Parameters.AddRange(aspParams)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' If the caller's connection is closed, the adapter opens it and closes it
                    ' again after the fill; if it is open, it stays open.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' The wrapped message names Fill and the table, and the inner exception carries the
            ' original detail.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection, filtered by the given parameters and sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' Filtered with equality parameters, sorted, and run on the caller's connection: the query
        ' is built as WHERE first, then ORDER BY, matching the other sorted filter overloads.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            ' An empty parameter list skips this loop, so the query becomes a plain sorted SELECT
            ' of every row.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' The sort is checked after the WHERE clause is built; if it fails, the
            ' ArgumentException is wrapped below and the connection is never used.
            strSQL = strSQL & " ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameters bound here must still carry the names that were validated above,
                ' because the WHERE text refers to them by name.
                objCommand.Parameters.AddRange(aspParams)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' No transaction is set, so this overload cannot run while the connection has
                    ' a pending local transaction.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection, matching string parameters with LIKE.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' LIKE filtering, as in FillLike, on the caller's connection. Wildcards must be included
        ' in the string values by the caller.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value gives LIKE and anything else gives "=", so to match a column
                ' exactly with a string value, the string must contain no wildcard characters.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' The conditions are joined with AND in the order the parameters were passed; the
            ' order changes only the SQL text, not the rows returned.
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' Rows are added to or merged into the caller's DataSet. The connection's open
                    ' or closed state after the call is the same as before it.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table using an open connection, matching string parameters with LIKE, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        ' Combines LIKE filtering, the checked ORDER BY and the caller's connection; the query is
        ' built as WHERE clause, then ORDER BY, then execution.
        Try
            Dim strSQL As String
            Dim spParam As System.Data.SqlClient.SqlParameter
            Dim lstWhere As New System.Collections.Generic.List(Of String)
            strSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice of operator depends only on each parameter's runtime Value type, not
                ' on its declared SqlDbType.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' A sort such as "AdditionalDateTime DESC, AssetID" passes the check and is appended
            ' unchanged.
            strSQL = strSQL & " ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                objCommand.Parameters.AddRange(aspParams)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' If the caller's connection is closed, Fill opens and closes it for this
                    ' query only.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table with the record of the given primary key, using an open connection.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid)
        ' Looks up one record by primary key on the caller's connection, without opening, closing
        ' or disposing it.
        Try
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The fixed parameter name matches the placeholder in the SQL text above, so no
                ' name checks are needed.
                objCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' When no row has the key, nothing is added, and callers should test the row
                    ' count rather than assume a record was found.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unchanged; every other failure is wrapped by the next
            ' Catch.
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table with the record of the given primary key, using an open connection, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid)
        ' Key lookup on the caller's connection with a checked ORDER BY appended after the WHERE
        ' clause. The sort still has to pass ValidatedOrderBy even though at most one row can come
        ' back.
        Try
            ' Because the sort check happens inside this string expression, an invalid sort fails
            ' before the command or the adapter is created.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The Guid is bound with an inferred UniqueIdentifier type, as in the other key
                ' overloads.
                objCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table inside the given transaction.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction)
        ' Loads every row inside the caller's transaction, so the rows read include changes that
        ' transaction has not committed yet. The transaction must belong to scConnection, and the
        ' connection must stay open for as long as the transaction is active.
        Try
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"
            ' Passing the transaction to the command is required: SqlCommand refuses to execute on
            ' a connection with a pending local transaction unless its Transaction property is set
            ' to that transaction.
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' The adapter does not commit or roll back anything; ending the transaction is
                    ' left to the caller.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' A failure inside the transaction is wrapped but not rolled back here; the caller
            ' decides what to do with the transaction.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method fills the eaMaintenanceAdditional table inside the given transaction, sorted.
    ''' <br />Throws an exception if a database error occurs.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction)
        ' Every row inside the caller's transaction, ordered by the checked sort text; this
        ' overload has no filter.
        Try
            ' ValidatedOrderBy runs before the command exists, so an invalid sort touches neither
            ' the connection nor the transaction.
            Dim strSQL As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] ORDER BY " & ValidatedOrderBy(strOrderBy)
            Using objCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using objDataAdapter As New System.Data.SqlClient.SqlDataAdapter(objCommand)
                    ' Rows read within the transaction are added to or merged into the DataSet in
                    ' the requested order.
                    objDataAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the sort clause if it only holds column names, commas and ASC/DESC.
    ''' <br />Throws an exception otherwise.
    ''' </summary>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String
        ' Pattern for one sort item: an optional '[' , an identifier that starts with a letter or
        ' underscore followed by letters, digits or underscores, an optional ']', and optionally
        ' whitespace plus ASC or DESC. Dots, spaces inside names, semicolons and quotes do not
        ' fit, so "t.AssetID" or "AssetID; x" is rejected.
        Dim strColumn As String = "\[?[A-Za-z_][A-Za-z0-9_]*\]?(\s+(ASC|DESC))?"
        ' The full pattern requires one or more items separated by commas, with optional
        ' whitespace around them, anchored at both ends so that no extra text can follow.
        ' IgnoreCase accepts "asc" or "Desc". An empty or blank string fails because at least one
        ' item is required, and Nothing makes Regex.IsMatch throw ArgumentNullException.
        If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' The callers wrap this ArgumentException in their ApplicationException, so it reaches
            ' their callers as the InnerException.
            Throw New System.ArgumentException("Invalid sort order: " & strOrderBy)
        End If
        ' The text is returned exactly as given, unchanged. Column names are not checked against
        ' the table, so a well-formed but unknown name is only rejected by SQL Server when the
        ' query runs.
        Return strOrderBy
    End Function

#End Region

End Class
