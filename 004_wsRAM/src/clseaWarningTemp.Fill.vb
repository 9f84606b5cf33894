' Loads rows of the eaWarningTemp table, always the same six columns, into a DataSet table named
' eaWarningTemp through SqlDataAdapter. The overloads differ in three ways. The first is who
' supplies the connection: the method opens its own from ApplicationVariables.gConnectionString,
' or uses the caller's, or, in GetRecord and GetRecordLike, uses the caller's connection plus a
' transaction. The second is the filter: none, WarningTempID, exact match on each SqlParameter, or
' LIKE for string-valued parameters. The third is whether a caller-supplied ORDER BY is appended.
' GetRecord variants return a new DataSet while Fill variants add to the one passed in, and every
' error except a thread abort reaches callers wrapped in an ApplicationException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaWarningTemp

#Region "Retrieval"

    ''' <summary>
    ''' Runs an exact-match query on the caller's connection and returns a new DataSet holding one
    ''' table, eaWarningTemp. Each parameter becomes one equality condition, and the conditions are
    ''' joined with AND. An empty parameter list returns every row. stTransaction may be Nothing
    ''' when the connection has no pending local transaction. When one is pending, SqlClient
    ''' requires it to be passed here.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                ' The name check runs before any SQL is sent. The ApplicationException it throws
                ' is caught by the general handler below and wrapped, so callers see its message
                ' inside the outer message and the exception itself as InnerException.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends, so "@WarningTempAssetNumber" yields
                ' "[WarningTempAssetNumber] = @WarningTempAssetNumber". The parameter name
                ' therefore acts as both column name and placeholder, and a name that is not a
                ' column of eaWarningTemp makes the server reject the query.
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example: parameters @WarningTempMachine and @WarningTempLocationID give " WHERE
            ' [WarningTempMachine] = @WarningTempMachine AND [WarningTempLocationID] =
            ' @WarningTempLocationID". With no parameters listWhere stays empty and no WHERE is
            ' added.
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            ' The transaction is attached to the command because SqlClient refuses to run a
            ' command on a connection that has a pending local transaction unless the command
            ' carries that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's SqlParameter objects themselves are attached, not copies. Every
                ' placeholder written into the WHERE text has a matching parameter because both
                ' come from the same array. A SqlParameter can belong to only one parameter
                ' collection at a time.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet
                    ' If the caller's connection is closed, the adapter opens it and closes it
                    ' again afterwards. An open connection is left open, which keeps the caller's
                    ' transaction usable.
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    ' Returning inside the Using blocks still disposes the adapter and command.
                    ' The returned DataSet holds its own rows, so it stays usable after they are
                    ' disposed.
                    Return dsDataSet
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            ' Rethrown as is, so a thread abort is not turned into an ApplicationException by the
            ' general handler below.
            Throw
        Catch exc As Exception
            ' Every other error, including a database error or the parameter-name check above,
            ' becomes an ApplicationException that names the table and keeps the original as
            ' InnerException.
            Throw New ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try
    End Function

    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value, not on SqlDbType. A Guid, Date
                ' or DBNull value gets "=", and so does a Value of Nothing, because TypeOf Nothing
                ' Is String is False.
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dsDataSet As New DataSet
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    Return dsDataSet
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row using a connection of its own, which is disposed before the method returns.
    ''' If dsDataSet has no eaWarningTemp table, the adapter creates one with these six columns. If
    ''' the table exists, rows are added to it, and a row whose primary key already exists in that
    ''' table updates that row instead of being added again.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet)

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened here, so the adapter finds it open and leaves it open.
                ' Closing is handled below.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                ' Close is reached only on success. After an exception, disposal at End Using
                ' closes the connection instead.
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Works like Fill(dsDataSet), with strOrderBy appended as ORDER BY. Nothing, an empty string
    ''' or a whitespace-only value gives the unsorted query. strOrderBy must be valid ORDER BY
    ''' syntax over the selected columns, for example "[WarningTempMachine], [WarningTempDate]
    ''' DESC". Otherwise the server rejects the query and the error arrives wrapped.
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String)

        Try
            ' The If expression picks the suffix. strOrderBy = "  " yields "", and
            ' "[WarningTempDate]" yields " ORDER BY [WarningTempDate]". No WHERE exists here, so
            ' the suffix can follow the FROM directly.
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]" _
                       & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the exact-match filter of GetRecord on a connection of its own, adding the rows to
    ''' dsDataSet instead of returning a new DataSet.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                ' A name such as "WarningTempID" without '@' stops the call before any connection
                ' is opened.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameters are attached before Fill because the adapter runs the command
                    ' text at that point, and every @name in it must already be bound.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Combines the exact-match filter with optional sorting on a connection of its own.
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' ORDER BY must follow the WHERE clause, so it is appended last. strOrderBy goes into
            ' the SQL text unchanged, for example "[WarningTempDate] DESC". An empty string leaves it
            ' out.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the LIKE-or-equals filter of GetRecordLike on a connection of its own.
    ''' </summary>
    Friend Shared Sub FillLike(dsDataSet As DataSet, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Example: @WarningTempMachine = "PC-%" and @WarningTempLocationID holding a Guid
                ' give "[WarningTempMachine] LIKE @WarningTempMachine AND [WarningTempLocationID]
                ' = @WarningTempLocationID".
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Combines the LIKE-or-equals filter with optional sorting on a connection of its own.
    ''' </summary>
    Friend Shared Sub FillLikeSort(dsDataSet As DataSet, strOrderBy As String, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' As in FillSort, ORDER BY is appended only after the WHERE clause is complete.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the rows whose WarningTempID equals guidWarningTempID. The WHERE text is fixed, so no
    ''' parameter-name check is needed. A Guid that matches nothing adds no rows, and an existing
    ''' eaWarningTemp table is left as it was.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, guidWarningTempID As System.Guid)

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers SqlDbType.UniqueIdentifier from the Guid and binds it to
                    ' the @WarningTempID placeholder already in the SQL text.
                    scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' The ORDER BY suffix follows the fixed WHERE clause. It changes the result only when more
    ''' than one row has this WarningTempID.
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, guidWarningTempID As System.Guid)

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID" _
                       & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Loads every row over the caller's connection without opening, closing or disposing it. The
    ''' adapter opens a closed connection and closes it again, and it leaves an open connection
    ''' open. The command is created without a transaction, so the connection must have no pending
    ''' local transaction.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection)

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            ' The caller keeps ownership of scConnection. Only the command and the adapter are
            ' disposed here.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Works like Fill(dsDataSet, scConnection), with the optional ORDER BY suffix built as in
    ''' FillSort(dsDataSet, strOrderBy).
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, scConnection As SqlConnection)

        Try
            ' With no WHERE clause, the ORDER BY text can follow the FROM directly.
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]" _
                       & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the exact-match filter over the caller's connection. The connection rules of
    ''' Fill(dsDataSet, scConnection) apply: no transaction is attached and the connection is not
    ''' disposed.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's SqlParameter objects are attached to this command before Fill runs
                ' it.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the exact-match filter and optional sorting over the caller's connection, building
    ''' the SQL in the same order as FillSort with parameters: WHERE first, ORDER BY last.
    ''' </summary>
    Friend Shared Sub FillSort(dsDataSet As DataSet, strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' For example, one @WarningTempLocationID parameter and "[WarningTempDate]" give "...
            ' WHERE [WarningTempLocationID] = @WarningTempLocationID ORDER BY [WarningTempDate]".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the LIKE-or-equals filter over the caller's connection, without a transaction.
    ''' </summary>
    Friend Shared Sub FillLike(dsDataSet As DataSet, scConnection As SqlConnection, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only a String Value selects LIKE. A value stored as another type is compared
                ' with "=" even when its column holds text.
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the LIKE-or-equals filter and optional sorting over the caller's connection, without
    ''' a transaction.
    ''' </summary>
    Friend Shared Sub FillLikeSort(dsDataSet As DataSet, strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter())

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"

            Dim listWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL += " WHERE " & Join(listWhere.ToArray, " AND ")
            ' Whitespace-only strOrderBy is treated like an empty one and adds nothing.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL += " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the rows for one WarningTempID over the caller's connection, which is opened or closed
    ''' only by the adapter when it finds it closed. The command carries no transaction.
    ''' </summary>
    Friend Shared Sub Fill(dsDataSet As DataSet, scConnection As SqlConnection, guidWarningTempID As System.Guid)

        Try
            Dim strSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp] WHERE [WarningTempID] = @WarningTempID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The Guid is bound as a UniqueIdentifier parameter, so its value never becomes
                ' part of the SQL text.
                scCommand.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "eaWarningTemp")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clseaWarningTemp.Fill: Error retrieving data from table ""eaWarningTemp"": " & exc.Message, exc)
        End Try

    End Sub

#End Region

End Class
