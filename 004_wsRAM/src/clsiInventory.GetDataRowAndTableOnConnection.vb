Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsiInventory

#Region "Table Accessors - GetDataRow"

#Region "By Any Fields"
    ''' <summary>
    ''' Gets a single row from the [iInventory] table.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses AND for joining conditions and the = comparator, regardless of the datatype.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Returns Nothing when no row matches. When several rows match, the first is returned, and
        ' without ORDER BY SQL Server does not guarantee which one that is. A DBNull value never
        ' matches under the default ANSI_NULLS setting, because = with NULL is never true.
        GetDataRow = Nothing
        Try
            'Perform a select statement
            ' fill a list of operations.
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            ' Each parameter's name, minus its '@', is taken as the column it filters, so
            ' "@AssetID" yields "[AssetID] = @AssetID". The order of aspParams only sets the order
            ' of the AND terms. A name that is not a column of [iInventory] fails on the server
            ' and surfaces through the general catch.
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    ' These validation errors are thrown inside the Try, so the general handler
                    ' wraps them again. Callers get an outer ApplicationException whose
                    ' InnerException carries this message.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    ' The name is pasted inside [ ] as a column name, so only '@' followed by word
                    ' characters is accepted. This excludes ']', spaces, dots and a second '@',
                    ' which leaves Trim("@"c) removing exactly the leading one.
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' join this parameter's field with its parameter
                    ' and add to the list of criteria
                    strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' With no parameters, no WHERE is added and the query covers the whole table, so the
            ' first row of the unfiltered table comes back.
            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            ' Fill opens the connection if it is closed and closes it again afterwards. An already
            ' open connection is left open, so the caller keeps ownership of it.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' A SqlParameter already held by one command's collection can't be added to
                ' another. Each call therefore needs its own parameter objects.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New DataTable("iInventory")
                        sdaAdapter.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            'if row is found, return datarow
                            Return dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            ' The ThreadAbortException handler must stay ahead of this one, so that an abort is
            ' rethrown as is rather than wrapped. Every other failure is wrapped here, with the
            ' original kept as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets a single row from the [iInventory] table.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses AND for joining conditions and = comparator, except for strings which use LIKE.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Works like GetDataRow, except that string values are matched with LIKE. It returns
        ' Nothing when nothing matches, and the first row, in no guaranteed order, when several
        ' do.
        GetDataRowLike = Nothing
        Try
            'Perform a select statement
            ' fill a list of operations.
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            ' Parameter names map to columns exactly as in GetDataRow: "@InventoryUnit" filters
            ' [InventoryUnit].
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' LIKE or = is chosen by the .NET type of the value, not by the column's type.
                    ' A String uses LIKE; anything else, including DBNull and Date, uses =. The
                    ' caller supplies any wildcards. "Box%" matches "Box" and "Boxes", while "A_1"
                    ' also matches "AB1", because _ and [ ] are pattern characters in LIKE.
                    If TypeOf (param.Value) Is String Then
                        ' join this parameter's field with its parameter
                        ' and add to the list of criteria
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next

            ' No parameters means no WHERE, so the first row of the whole table is returned.
            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New DataTable("iInventory")
                        sdaAdapter.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            'if row is found, return datarow
                            Return dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            ' Validation errors above are wrapped too; the original stays as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "By Primary Key"

    ''' <summary>
    ''' Gets the row with the specified primary key from the [iInventory] table.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="lngInventoryID">The value of the [InventoryID] field to look for.</param>

    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataRow
        ' Returns Nothing when no row has this InventoryID.
        GetDataRow = Nothing
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory] " & _
                "WHERE [InventoryID] = @InventoryID"

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers bigint from the Long. The id is always bound, so this query
                ' always carries its one condition.
                scCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dt As New DataTable("iInventory")
                        sdaAdapter.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            'if row is found, return datarow
                            Return dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            ' The ThreadAbortException handler must precede this one, so aborts are not wrapped.
            Throw New ApplicationException("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "Table Accessors - GetDataTable and GetDataTableSort"

#Region "No Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>

    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        ' Returns every row. When the table is empty, an empty DataTable named "iInventory" comes
        ' back, not Nothing.
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' If Fill throws, the catch rethrows, so a partly filled table is never handed
                    ' back.
                    GetDataTable = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        ' strOrderBy is validated while the query text is built. A rejected order throws before
        ' the database is contacted and is wrapped by the catch below.
        Try
            Dim strQuery As String

            ' Only text that passed ValidatedOrderBy reaches the ORDER BY clause.
            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]" & " ORDER BY " & ValidatedOrderBy(strOrderBy)

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Simple Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions and the = condional, regardless of the datatype.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Empty aspParams returns all rows. When nothing matches, the result is an empty table,
        ' not Nothing.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            ' Each name minus '@' is the filtered column, for example "@LocationID" filters
            ' [LocationID]. A DBNull value matches no row.
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' join this parameter's field with its parameter
                    ' and add to the list of criteria
                    strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' Without conditions, the WHERE clause is left out entirely.
            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions and the = condional, regardless of the datatype.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filters as GetDataTable does and sorts as GetDataTableSort does. The order string is
        ' checked only after the parameter names.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' join this parameter's field with its parameter
                    ' and add to the list of criteria
                    strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If
            ' ORDER BY must follow WHERE in the statement, so it is appended last. An invalid
            ' order throws here, before any database call.
            strQuery &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Like Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions, LIKE for string fields and = for all other fields.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Same as the filtered GetDataTable, but String values use LIKE, with wildcards supplied
        ' by the caller.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' String values use LIKE, everything else uses =. "Box%" matches "Boxes"; a
                    ' value without wildcards behaves like equality.
                    If TypeOf (param.Value) Is String Then
                        ' join this parameter's field with its parameter
                        ' and add to the list of criteria
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next

            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTableLike)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions, LIKE for string fields and = for all other fields.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' LIKE filtering as in GetDataTableLike, plus a validated ORDER BY.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' String values use LIKE, everything else uses =. _ and [ ] in a value act as
                    ' pattern characters.
                    If TypeOf (param.Value) Is String Then
                        ' join this parameter's field with its parameter
                        ' and add to the list of criteria
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next

            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If
            ' The order string is validated and appended after WHERE; an invalid one throws before
            ' the query runs.
            strQuery &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "By Primary Keys"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table with the specified primary key.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="lngInventoryID">The value of the [InventoryID] field to look for.</param>

    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataTable
        ' Returns an empty table, not Nothing, when no row has this InventoryID.
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory] " & _
                "WHERE [InventoryID] = @InventoryID"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers bigint from the Long.
                scCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table with the specified primary key, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].</param>
    ''' <param name="lngInventoryID">The value of the [InventoryID] field to look for.</param>

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataTable
        ' The id filter and the validated order are combined in one statement. An invalid order
        ' throws before the query runs.
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory] " & _
                "WHERE [InventoryID] = @InventoryID" & " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers bigint from the Long.
                scCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("iInventory")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "Table Accessors - GetDataSet and GetDataSetSort"

#Region "No Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>

    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' The result table inside the DataSet is named "iInventory", so callers reach it through
        ' Tables("iInventory").
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"

            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    ' Passing the table name makes Fill load the rows into a DataTable of that
                    ' name, creating it in the new DataSet.
                    sdaAdapter.Fill(GetDataSet, "iInventory")

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        ' Sorted DataSet variant. The order string is validated first, and a rejected one is
        ' wrapped by the catch below.
        Try
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]" & " ORDER BY " & ValidatedOrderBy(strOrderBy)

            ' Fill opens a closed connection and closes it again; an open one stays open.
            Using scCommand As New SqlCommand(strQuery, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "iInventory")

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Simple Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions and the = condional, regardless of the datatype.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Empty aspParams returns all rows. The result table is named "iInventory".
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            ' Each name minus '@' is the filtered column. Names are limited to '@' plus word
            ' characters.
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' join this parameter's field with its parameter
                    ' and add to the list of criteria
                    strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            ' Without conditions, the WHERE clause is left out and every row is loaded.
            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "iInventory")

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified, sorted according to the specified column order.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions and the = condional, regardless of the datatype.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="strOrderBy">Column(s) to sort by, formatted as follow: [FirstColumnName] [ASC/DESC] [, [SecondColumnName] [ASC/DESC]].
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered and sorted DataSet. The parameter names are checked before the order string.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' join this parameter's field with its parameter
                    ' and add to the list of criteria
                    strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                End If
            Next

            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If
            ' ORDER BY is appended after WHERE; an invalid order throws before the query runs.
            strQuery &= " ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "iInventory")

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Like Conditions"

    ''' <summary>
    ''' Gets all rows from the [iInventory] table that match the conditions specified.
    ''' </summary>
    ''' <remarks>
    ''' Requires a connection to the underlying CyrofenConfiguration database.
    ''' Uses the AND operator on all conditions, LIKE for string fields and = for all other fields.
    ''' </remarks>
    ''' <param name="scConnection">A valid Sql connection to a CyrofenConfiguration database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects, that specify the WHERE criteria of this query. To avoid unforeseen errors, the order of the parameters should match the order of the fields in the table, and be formatted as follows: <c>New SqlParameter("@ParameterName", anObject)</c> or <c>New SqlParameter With {.ParameterName = "@ParameterName", .Value = anObject}</c>

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Same as the filtered GetDataSet, but String values use LIKE, with wildcards supplied by
        ' the caller.
        Try
            Dim strConditions As New List(Of String)
            Dim strQuery As String

            strQuery = "" & _
                "SELECT " & _
                "    [InventoryID], " & _
                "    [InventoryMinStockQty], " & _
                "    [InventoryMaxStockQty], " & _
                "    [InventoryReorderStockQty], " & _
                "    [InventoryPackedQty], " & _
                "    [InventoryInStockQty], " & _
                "    [AssetID], " & _
                "    [InventoryUnit], " & _
                "    [InventoryCost], " & _
                "    [LocationID], " & _
                "    [DepartmentID], " & _
                "    [InventorySync] " & _
                "FROM [iInventory]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                ElseIf Not Regex.IsMatch(param.ParameterName, "^@\w+$") Then
                    Throw New ApplicationException("Invalid parameter name. Parameter: " & param.ParameterName)
                Else
                    ' LIKE or = follows the .NET type of the value. DBNull and non-strings always
                    ' use =.
                    If TypeOf (param.Value) Is String Then
                        ' join this parameter's field with its parameter
                        ' and add to the list of criteria
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
                    Else
                        strConditions.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
                    End If
                End If
            Next

            If strConditions.Count > 0 Then
                ' add the WHERE clause with the contents
                ' of our list of strings, using the 'AND' operator
                strQuery &= " WHERE " & Join(strConditions.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strQuery, scConnection)
                ' Parameter objects can't be reused in another call once added here.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "iInventory")

                End Using
            End Using
        Catch exThreadAbo As Threading.ThreadAbortException
            ' do not show an error message
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Returns the sort order unchanged if it only consists of column names, each optionally followed by ASC or DESC.
    ''' </summary>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String
        ' Each sort item is a column name, either bare (\w+) or in brackets holding any characters
        ' except ']', optionally dotted into further parts, then an optional ASC or DESC. Example:
        ' "[Asset Name] DESC, t.InventoryCost" passes, while "LEN(InventoryUnit)" and
        ' "InventoryCost DESC NULLS" fail.
        Const strItem As String = "(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?"
        ' The pattern is anchored at both ends, so the whole string must be a comma-separated list
        ' of items. Whitespace is allowed around and between items, and IgnoreCase accepts "asc"
        ' or "Desc". An empty or blank string does not match and throws. Nothing makes
        ' Regex.IsMatch throw ArgumentNullException.
        If Not Regex.IsMatch(strOrderBy, "^\s*" & strItem & "(\s*,\s*" & strItem & ")*\s*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The text is returned exactly as given, because callers paste it straight after ORDER BY.
        ' Column names are not checked against the table here, so an unknown column only fails
        ' when SQL Server runs the query.
        Return strOrderBy
    End Function

#End Region

End Class
