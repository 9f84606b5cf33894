' Reads rows of the iInventory table, always selecting the same twelve columns, and returns them
' as a disconnected DataTable or DataSet, or loads them into a DataSet the caller already has. The
' readers that take a connection and a transaction run inside the caller's unit of work. The Fill
' variants open and close their own connection from the application connection string and use no
' transaction. Filters come either as a single InventoryID bound as @InventoryID, or as
' SqlParameter objects whose names become column names joined with AND; the Like variants compare
' String values with LIKE instead of =. Each method wraps a failure in an ApplicationException
' that keeps the original as its inner exception, except ThreadAbortException, which passes
' through unchanged.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsiInventory

#Region "GetDataTable(), GetDataSet(), GetRecord() and Fill() functions"

    ''' <summary>
    ''' Builds one predicate per parameter, joins them with AND, appends the optional ORDER BY and
    ''' returns the rows as a DataTable named iInventory; with no parameters the WHERE clause is
    ''' left out and the whole table comes back. stTransaction must be Nothing or the transaction
    ''' pending on scConnection, since SqlClient rejects a command whose transaction does not match
    ''' its connection's.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort _
    (strOrderBy As String, _
     scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataTable

        Try
            Dim strSQL As String
            ' Holds one predicate per parameter, in the order the parameters were passed, which
            ' becomes the order of the AND terms.
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                ' The name check runs inside the Try, so a caller sees a bad name as an
                ' ApplicationException that wraps this one. The leading '@' is needed twice: it is
                ' the placeholder SqlClient binds, and Trim strips it to get the column name.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Only the runtime type of Value picks the operator, not the SqlDbType. A Nothing
                ' or DBNull value is not a String and takes the = branch.
                If TypeOf aspParam.Value Is String Then
                    ' Example: @InventoryUnit with value "Box%" gives "[InventoryUnit] LIKE
                    ' @InventoryUnit", so % and _ in the value act as wildcards; a string without
                    ' them behaves like an equality test.
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Example: @AssetID with value 42 gives "[AssetID] = @AssetID". The column
                    ' comes from the parameter name itself, so it must be a real column of
                    ' iInventory or the server rejects the query.
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next aspParam

            If lstrColumns.Count > 0 Then
                ' With @AssetID = 42 and @InventoryUnit = "Box%", this appends " WHERE [AssetID] =
                ' @AssetID AND [InventoryUnit] LIKE @InventoryUnit"; Join is the Visual Basic
                ' string join over the array.
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If
            ' strOrderBy is appended as SQL text, not bound as a parameter, so it must be a
            ' complete ORDER BY expression such as "[InventoryID] DESC". An empty string leaves out the
            ' ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            ' Using disposes the command and adapter as Return leaves the block; the DataTable
            ' stays usable because it holds the rows read and has no link to the connection.
            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddRange attaches the caller's own SqlParameter objects, so each placeholder in
                ' the WHERE text binds to the parameter it was built from. A SqlParameter can sit
                ' in only one parameter collection, so passing the same objects to a later call
                ' raises an ArgumentException; build new ones per call.
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtDataTable As New DataTable("iInventory")
                    ' Fill opens a closed connection and closes it again afterwards, but under a
                    ' transaction the connection is already open and stays open. An empty result
                    ' still gives a table with the twelve columns and zero rows.
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' ThreadAbortException is caught first so it propagates with its own type instead of
            ' being wrapped by the general handler below.
            Throw

        Catch Ex As Exception

            ' All three DataTable readers share the GetDataTable prefix in this message; the
            ' original exception is kept as InnerException, so SQL error numbers stay reachable.
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose InventoryID equals lngInventoryID; when none match, the table is
    ''' empty rather than Nothing. The ID is bound as a parameter, so no caller text enters the SQL.
    ''' </summary>
    Friend Shared Function GetDataTable _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     lngInventoryID As Long) As DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & " WHERE [InventoryID] = @InventoryID"

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Long argument, so @InventoryID is sent
                ' as bigint.
                scmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtDataTable As New DataTable("iInventory")
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Same lookup by ID as GetDataTable, with strOrderBy appended as raw ORDER BY text when it is
    ''' not blank; Nothing, empty or whitespace all leave the ORDER BY out.
    ''' </summary>
    Friend Shared Function GetDataTableSort _
    (strOrderBy As String, _
     scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     lngInventoryID As Long) As DataTable

        Try
            Dim strSQL As String

            ' Example: strOrderBy "[InventoryCost] DESC" yields "... WHERE [InventoryID] =
            ' @InventoryID ORDER BY [InventoryCost] DESC". The text is not checked here, so a bad
            ' column name surfaces as a wrapped SqlException when Fill runs.
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & " WHERE [InventoryID] = @InventoryID" _
                & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dtDataTable As New DataTable("iInventory")
                    sdaDataAdapter.Fill(dtDataTable)
                    Return dtDataTable
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row of iInventory in a new DataSet whose single table is named iInventory, so
    ''' callers read it through Tables("iInventory").
    ''' </summary>
    Friend Shared Function GetDataSet _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction) As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    ' Fill with a table name creates that table in the empty DataSet and adds its
                    ' columns from the result schema.
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole table like GetDataSet, ordered by strOrderBy when it is not blank; with a
    ''' blank value the row order is whatever the server returns.
    ''' </summary>
    Friend Shared Function GetDataSetSort _
    (strOrderBy As String, _
     scConnection As SqlConnection, _
     stTransaction As SqlTransaction) As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Exact-match filter: every parameter, String or not, becomes an = comparison, so % and _ in a
    ''' string value are matched literally. Otherwise the WHERE clause is built the same way as in
    ''' GetDataTableLikeSort, and the rows are returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Trim("@"c) removes '@' from the name, so "@LocationID" becomes [LocationID]
                ' while the SQL still refers to the value as @LocationID.
                lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)

            Next aspParam

            ' No parameters means no WHERE, so the call returns the whole table, the same as the
            ' parameterless GetDataSet.
            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Combines the exact-match WHERE of the parameter GetDataSet with the optional raw ORDER BY
    ''' text.
    ''' </summary>
    Friend Shared Function GetDataSetSort _
    (strOrderBy As String, _
     scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)

            Next aspParam

            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If
            ' ORDER BY must be appended after the WHERE block is in place; in the other order the
            ' SQL would be invalid.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Like GetDataTableLikeSort but without ordering, and returns a DataSet: String values compare
    ''' with LIKE, all other values with =.
    ''' </summary>
    Friend Shared Function GetDataSetLike _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Example: @InventoryUnit = "kg" has no wildcard and still uses LIKE, matching
                ' units equal to kg; to search by prefix the caller passes "k%".
                If TypeOf aspParam.Value Is String Then
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next aspParam

            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' The fullest filter variant: LIKE for String values, = for the rest, AND between terms, then
    ''' the optional ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort _
    (strOrderBy As String, _
     scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf aspParam.Value Is String Then
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next aspParam

            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If
            ' Example: "[LocationID], [InventoryID]" sorts the filtered rows by location and then
            ' by ID within each location.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Same query as GetDataTable by ID, but the rows come back inside a DataSet in a table named
    ''' iInventory; query and result match GetRecord with an ID.
    ''' </summary>
    Friend Shared Function GetDataSet _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     lngInventoryID As Long) As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & " WHERE [InventoryID] = @InventoryID"

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet, not a single row. Callers read Tables("iInventory").Rows and must handle
    ''' a count of zero when the ID does not exist.
    ''' </summary>
    Friend Shared Function GetRecord _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     lngInventoryID As Long) As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & " WHERE [InventoryID] = @InventoryID"

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same exact-match WHERE as the parameter GetDataSet. Nothing limits the result to
    ''' one row, so every matching row is returned, and with no parameters the whole table.
    ''' </summary>
    Friend Shared Function GetRecord _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)

            Next aspParam

            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Same behaviour as GetDataSetLike; only the GetRecord prefix in the wrapped error message
    ''' differs.
    ''' </summary>
    Friend Shared Function GetRecordLike _
    (scConnection As SqlConnection, _
     stTransaction As SqlTransaction, _
     ParamArray aspParams() As SqlParameter) As DataSet

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf aspParam.Value Is String Then
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If

            Next aspParam

            If lstrColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If

            Using scmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                    Dim dsDataSet As New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Loads every iInventory row into a DataSet the caller owns. It uses a connection of its own
    ''' opened from ApplicationVariables.gConnectionString with no transaction, so it takes no part
    ''' in any transaction the caller holds on another connection.
    ''' </summary>
    Friend Shared Sub Fill _
    (ByVal dsDataSet As DataSet)

        Try
            Dim strSQL As String

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            Using sconScheduleConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened before the adapter runs, so Fill finds it open and
                ' leaves it open; the Close and End Using below release it.
                sconScheduleConnection.Open()
                Using scmdScheduleCommand As New SqlCommand(strSQL, sconScheduleConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scmdScheduleCommand)
                        ' If dsDataSet already has an iInventory table, rows are added to it.
                        ' Without a primary key on that table a second call appends duplicates;
                        ' with one, rows whose keys match are refreshed in place.
                        sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    End Using
                End Using
                ' End Using also closes the connection through Dispose, and on an exception only
                ' that Dispose runs, so the connection is released on both paths.
                sconScheduleConnection.Close()
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same as Fill with an optional ORDER BY; the order only affects the rows added by this call,
    ''' which follow any rows already in the table.
    ''' </summary>
    Friend Shared Sub FillSort _
    (ByVal dsDataSet As DataSet, _
     ByVal strOrderBy As String)

        Try
            Dim strSQL As String

            ' A blank strOrderBy gives exactly the query that Fill uses.
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]" _
                & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using sconScheduleConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                sconScheduleConnection.Open()
                Using scmdScheduleCommand As New SqlCommand(strSQL, sconScheduleConnection)
                    Using sdaDataAdapter As New SqlDataAdapter(scmdScheduleCommand)
                        sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    End Using
                End Using
                sconScheduleConnection.Close()
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Filtered Fill: parameters become = comparisons joined by AND, as in the parameter
    ''' GetDataSet, but the query runs on its own connection instead of the caller's.
    ''' </summary>
    Friend Shared Sub Fill _
    (ByVal dsDataSet As DataSet, _
     ParamArray aspParams() As SqlParameter)

        Try
            Dim strSQL As String
            Dim lstrColumns As New List(Of String)

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each aspParam In aspParams
                ' The name check runs before the connection is opened, so a bad name fails without
                ' contacting the database.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                lstrColumns.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)

            Next aspParam

            If lstrColumns.Count > 0 Then
                ' With no parameters this Fill loads the whole table, the same as the
                ' parameterless Fill.
                strSQL &= " WHERE " & Join(lstrColumns.ToArray, " AND ")
            End If

            Using sconScheduleConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                sconScheduleConnection.Open()

                Using scmdCommand As New SqlCommand(strSQL, sconScheduleConnection)
                    ' The same one-collection rule applies here: these SqlParameter objects cannot
                    ' be added to another command afterwards.
                    scmdCommand.Parameters.AddRange(aspParams)

                    Using sdaDataAdapter As New SqlDataAdapter(scmdCommand)
                        ' Rows are added to an existing iInventory table as in Fill, so repeated
                        ' calls with different filters accumulate rows in the caller's DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "iInventory")
                    End Using
                End Using

                sconScheduleConnection.Close()
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            Throw

        Catch Ex As Exception

            ' The name-check exception and any SQL error both reach the caller wrapped here, with
            ' the original kept as InnerException.
            Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " _
                & Ex.Message, Ex)

        End Try

    End Sub

#End Region

End Class
