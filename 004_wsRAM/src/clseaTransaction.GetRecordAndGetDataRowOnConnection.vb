' Reads rows of the eaTransaction table through ADO.NET and hands them back as a DataSet, a single
' DataRow or a DataTable. The GetRecord family opens its own connection from
' ApplicationVariables.gConnectionString, while the GetDataRow and GetDataTable families run on a
' connection the caller passes in and never open or close it themselves. Filtered overloads turn
' each SqlParameter's name into a column test joined with AND, and the Like variants use LIKE for
' string values. Every sorted variant passes its sort text through BuildOrderBy, which accepts
' only known column names and ASC or DESC. Every failure except a thread abort reaches the caller
' as an ApplicationException that wraps the original error.
Imports System.Data.SqlClient

#Region "OpenHand Module Generated Code"
#Region "Fields"
Partial Friend NotInheritable Class clseaTransaction
#Region "Retrieval"
    ''' <summary>
    ''' Returns the rows whose TransactionID equals lngTransactionID, ordered by strOrderBy, in a
    ''' DataSet, using a connection of its own that the Using block disposes when the method
    ''' returns.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngTransactionID As Long) As DataSet
        Try
            ' A sort order cannot be passed as a SQL parameter, so it is pasted into the text only
            ' after BuildOrderBy has checked it. A bad sort string throws here, before any
            ' connection is opened, and the Catch below wraps that error.
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID ORDER BY " & BuildOrderBy(strOrderBy)
            Using scConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the parameter type from the Long argument, so the ID is
                    ' sent as a bigint.
                    scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dstDataSet As New DataSet
                        ' The result table is named eaTransaction, so callers read it as
                        ' Tables("eaTransaction"). When no row matches, that table is empty; the
                        ' method does not return Nothing.
                        sdaAdapter.Fill(dstDataSet, "eaTransaction")
                        Return dstDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not turned into an
            ' ApplicationException by the catch-all below.
            Throw
        Catch ex As Exception
            ' Every other error, including the sort-expression errors from BuildOrderBy, is
            ' wrapped here. The message is prefixed with the table name and the original exception
            ' is kept as InnerException.
            Throw New ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same query as GetDataSetSort but with no ORDER BY, so the order of returned rows is left to
    ''' the server. It opens and disposes its own connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngTransactionID As Long) As DataSet
        Try
            ' This is a Const because the text never changes; the ID always travels in
            ' @TransactionID and is never concatenated into the SQL.
            Const strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dstDataSet As New DataSet
                        sdaAdapter.Fill(dstDataSet, "eaTransaction")
                        Return dstDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters themselves. The name of each parameter, minus
    ''' its '@', must be a column of eaTransaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                ' This check runs inside the Try, so the ApplicationException it raises is caught
                ' below and wrapped a second time. The caller sees the GetRecord prefix followed
                ' by this message.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim("@"c) strips '@' from both ends of the name. For example, a parameter
                ' @AssetID with value 5 adds "[AssetID] = @AssetID", and the value itself is bound
                ' later rather than placed in the text.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            ' With no parameters, the list stays empty and no WHERE is added, so every row of the
            ' table is returned.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same parameter objects whose names were written into the WHERE clause
                    ' are attached here. Each placeholder in the text therefore has a matching
                    ' value.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dstDataSet As New DataSet
                        sdaAdapter.Fill(dstDataSet, "eaTransaction")
                        Return dstDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like the parameter overload of GetRecord, except that string values are matched with
    ''' LIKE so the caller can pass SQL wildcards.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. Given @TransactionPO = "PO-1%"
                ' and @AssetID = 7L, the filter becomes "[TransactionPO] LIKE @TransactionPO AND
                ' [AssetID] = @AssetID". A DBNull or Nothing value is not a String, so it gets
                ' "=".
                If TypeOf spParam.Value Is String Then ' LIKE param value is a string, assume it has wildcards in it
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dstDataSet As New DataSet
                        sdaAdapter.Fill(dstDataSet, "eaTransaction")
                        Return dstDataSet
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns the first row of the whole table on the caller's connection, or Nothing when the
    ''' table is empty. With no ORDER BY, the server decides which row comes first.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim rowData As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaTransaction")
                        ' Fill opens the connection if it is closed and returns it to that state
                        ' afterwards. A connection that was already open is left open, so the
                        ' caller keeps ownership of it.
                        sdaAdapter.Fill(dtTable)
                        ' Only the first row is kept; any further rows are read and then dropped.
                        ' An empty result leaves rowData as Nothing, so callers must test for
                        ' Nothing.
                        If dtTable.Rows.Count > 0 Then
                            rowData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
        Return rowData
    End Function

    ''' <summary>
    ''' Uses the same equality filter as the parameter overload of GetRecord, but runs on the
    ''' caller's connection and returns only the first matching row, or Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim rowData As DataRow = Nothing
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A parameter @TransactionTypeID = 2 yields "[TransactionTypeID] =
                ' @TransactionTypeID". Two parameters are joined with AND, so a row must satisfy
                ' both.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The WHERE text names each parameter, so these are the values the placeholders
                ' refer to. When no parameters are passed, this adds nothing and the first row of
                ' the whole table is returned.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaTransaction")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            rowData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
        Return rowData
    End Function

    ''' <summary>
    ''' This is the first-row counterpart of GetRecordLike. String values are compared with LIKE and
    ''' all other values with "=", on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim rowData As DataRow = Nothing
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @TransactionComments = "%moved%" becomes "[TransactionComments]
                ' LIKE @TransactionComments". The caller supplies any wildcards; none are added
                ' here.
                If TypeOf spParam.Value Is String Then ' LIKE param value is a string, assume it has wildcards in it
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaTransaction")
                        ' If several rows match the pattern, only the first one the server returns
                        ' is kept.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            rowData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
        Return rowData
    End Function


    ''' <summary>
    ''' Looks up one transaction by ID on the caller's connection. It returns Nothing rather than
    ''' throwing when the ID does not exist.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataRow
        Dim rowData As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaTransaction")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            rowData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
        Return rowData
    End Function


    ''' <summary>
    ''' Returns every row of eaTransaction as a DataTable named eaTransaction. An empty table comes
    ''' back with zero rows, not Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Try
            Const strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created outside any Using because it is handed to the caller,
                    ' who then owns it.
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole table sorted by strOrderBy. The sort text is checked by BuildOrderBy
    ''' before the command runs, and a rejected sort surfaces as the wrapped ApplicationException
    ''' below.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Try
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] ORDER BY " & BuildOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row that equals all the given parameter values, on the caller's connection.
    ''' With no parameters, it returns the whole table.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come only from parameter names, so a name that is not a column of
                ' eaTransaction fails on the server. That error is then wrapped by the Catch
                ' below.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the equality filter with a checked sort, returning the matching rows ordered by
    ''' strOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the optional WHERE because SQL requires that order. For
            ' example, @AssetID with "TransactionDate desc" gives "... WHERE [AssetID] = @AssetID
            ' ORDER BY [TransactionDate] DESC".
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns all matching rows as a DataTable. String parameters match with LIKE and other values
    ''' with "=", all joined by AND.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The type test looks at each value on its own, so one call can mix LIKE tests on
                ' text columns with exact tests on numeric or bit columns.
                If TypeOf spParam.Value Is String Then ' LIKE param value is a string, assume it has wildcards in it
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Combines the LIKE filter with a checked sort. The WHERE clause is built first and ORDER BY
    ''' is appended last.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then ' LIKE param value is a string, assume it has wildcards in it
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' BuildOrderBy runs after the filter has been built, so a bad sort string is detected
            ' here, before any data is read.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns a DataTable holding the row with the given TransactionID. The table holds zero or
    ''' one row if TransactionID is unique; the code itself only filters on it.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataTable
        Try
            Const strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTable As New DataTable("eaTransaction")
                    sdaAdapter.Fill(dtTable)
                    Return dtTable
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns a caller's sort text into a safe ORDER BY list. Each column must be one of the listed
    ''' eaTransaction columns and may be followed only by ASC or DESC. Anything else throws instead
    ''' of reaching the SQL.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' This list is the only source of column names that can appear in ORDER BY. A new column
        ' must be added here as well as to the SELECT lists before it can be sorted on.
        Dim astrColumns As String() = {"TransactionID", "TransactionDate", "TransactionLocationToID", "TransactionLocationFromID", "AssetID", "UserID", "ReasonID", "TransactionComments", "TransactionTypeID", "TransactionPO", "TransactionInvoice", "TransactionAssignedTo", "TransactionCost", "TransactionAssignedType", "ContactID", "TransactionIsCurrent", "TransactionIsCost", "TransactionIsUpdated"}
        Dim lstTerms As New List(Of String)
        ' Each comma-separated term is handled on its own. For example, "transactiondate desc,
        ' [AssetID]" splits into "transactiondate desc" and " [AssetID]". A trailing comma leaves
        ' an empty term, which fails the length test below.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Spaces and tabs both separate the column from the direction, and repeated blanks are
            ' dropped. "transactiondate   desc" therefore gives two parts, while an empty string
            ' gives none.
            Dim astrParts As String() = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty term, and more than two means extra words such as "AssetID
            ' ASC DESC". Both are rejected with the full original text in the message.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            ' Square brackets around the name are optional, so "[AssetID]" and "AssetID" both
            ' become AssetID before the lookup.
            Dim strColumn As String = astrParts(0).TrimStart("["c).TrimEnd("]"c)
            ' The match ignores case but returns the list's own spelling. So "transactiondate"
            ' becomes "TransactionDate", and the text written into the SQL always comes from this
            ' list, never from the caller.
            Dim strMatch As String = Array.Find(astrColumns, Function(c) String.Equals(c, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strDirection As String = ""
            If astrParts.Length = 2 Then
                ' The direction is also case-insensitive and is written in upper case, so "desc"
                ' becomes " DESC". With no direction, none is written and the server's default
                ' ascending order applies.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
            End If
            ' Each term is rebuilt from the matched name and the direction, giving, for example,
            ' "[TransactionDate] DESC".
            lstTerms.Add("[" & strMatch & "]" & strDirection)
        Next strTerm
        ' The terms are rejoined with ", ", so the example input returns "[TransactionDate] DESC,
        ' [AssetID]". A Nothing input never gets here, because Split on Nothing throws first, and
        ' the callers wrap that error.
        Return Join(lstTerms.ToArray, ", ")
    End Function

#End Region

End Class
#End Region
#End Region
