Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsiInventory

    ''' <summary>
    ''' Sort whitelist. It lists the same twelve columns as every SELECT in this class. BuildOrderBy
    ''' only writes names taken from this array, so a column left out here cannot be sorted on.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns As String() = {"InventoryID", "InventoryMinStockQty", "InventoryMaxStockQty", "InventoryReorderStockQty", "InventoryPackedQty", "InventoryInStockQty", "AssetID", "InventoryUnit", "InventoryCost", "LocationID", "DepartmentID", "InventorySync"}

    ''' <summary>
    ''' Turns a caller's sort expression into an ORDER BY list. The list holds only names from
    ''' astrSortColumns and the words ASC or DESC. An item that does not match throws
    ''' ArgumentException, which the calling methods wrap in an ApplicationException. For example,
    ''' "inventorycost desc, [iInventory].[AssetID]" becomes "[InventoryCost] DESC, [AssetID]". A
    ''' Nothing argument fails at Split with a NullReferenceException.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim lstItems As New List(Of String)
        ' Commas separate sort items. Items keep the order they were given in, and a repeated
        ' column is passed on as it is.
        For Each strItem As String In strOrderBy.Split(","c)
            ' An empty string, a trailing comma or ",," gives an item with no tokens. The check
            ' below rejects it, so an empty sort expression is an error, not "no sort".
            Dim astrTokens As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Each item is one column name, optionally followed by one direction word. A third
            ' word is rejected.
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            ' A name may be qualified by the table only, as "iInventory.InventoryCost" or
            ' "[iInventory].[InventoryCost]". A three-part name or any other prefix throws.
            Dim astrParts As String() = astrTokens(0).Split("."c)
            ' Brackets are trimmed from the prefix before it is compared with the table name,
            ' ignoring case.
            If astrParts.Length > 2 OrElse (astrParts.Length = 2 AndAlso Not String.Equals(astrParts(0).Trim(New Char() {"["c, "]"c}), "iInventory", StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strColumn As String = astrParts(astrParts.Length - 1).Trim(New Char() {"["c, "]"c})
            ' The column is matched against the whitelist ignoring case.
            Dim intIndex As Integer = Array.FindIndex(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If intIndex < 0 Then
                Throw New ArgumentException("Invalid sort column: " & strColumn)
            End If
            ' The output uses the spelling from the array, not the caller's text. Only whitelisted
            ' names reach the SQL.
            Dim strSortItem As String = "[" & astrSortColumns(intIndex) & "]"
            If astrTokens.Length = 2 Then
                ' The direction is upper-cased so "desc" and "Desc" are accepted. An item without
                ' a direction sorts ascending, the SQL Server default.
                Dim strDirection As String = astrTokens(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid sort direction: " & astrTokens(1))
                End If
                strSortItem &= " " & strDirection
            End If
            lstItems.Add(strSortItem)
        Next
        ' The first item is the primary sort key and later items break ties.
        Return String.Join(", ", lstItems)
    End Function


#Region " Public Function GetDataSetLikeSort "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filters on any number of column parameters, combines them with AND, then sorts. The
        ' result is a DataSet with one table named "iInventory". Any failure, including a rejected
        ' sort expression, surfaces as ApplicationException with the original exception as
        ' InnerException. Only ThreadAbortException passes through unwrapped.
        Try

            Dim ds As DataSet
            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    ' The name without "@" becomes the column and the full name becomes the
                    ' placeholder. Without the "@", the right-hand side would be read as a column
                    ' instead of a parameter.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' The choice rests on the runtime type of Value, not on the column type. A String
                ' value gets LIKE. Anything else, including Nothing or DBNull, gets "=".
                If TypeOf (spParamTemp.Value) Is String Then
                    ' For example, "@InventoryUnit" with value "Box%" gives "[InventoryUnit] LIKE
                    ' @InventoryUnit". The name without "@" must be an iInventory column.
                    ' Wildcards must be in the value itself, because none are added here.
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParamTemp.ParameterName)
                Else
                    ' A DBNull value lands here. With ANSI_NULLS on, "= NULL" is true for no row.
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
                End If

            Next spParamTemp

            ' With no parameters there is no WHERE clause, and every row is returned.
            If strWhere.Count > 0 Then
                ' Conditions are joined with AND, so a row must meet every filter.
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY must follow WHERE. BuildOrderBy runs before the command exists, so a bad
            ' sort expression throws before any call to the database.
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddRange(aspParams)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    ' Fill opens the connection if it is closed and closes it again afterwards. An
                    ' open connection stays open. The table is named "iInventory", and a query
                    ' with no matches still yields that table with no rows.
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This handler sits before the general one so a thread abort keeps its own type
            ' instead of being wrapped.
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetDataSet "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataSet

        ' Returns a DataSet whose "iInventory" table holds the rows with this InventoryID. An
        ' unknown ID gives an empty table, not an error.
        Try

            Dim ds As DataSet
            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetDataSetSort "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataSet

        ' Same filter as GetDataSet plus an ORDER BY. The sort expression is checked while the SQL
        ' string is built, before the connection is used.
        Try

            Dim ds As DataSet
            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID ORDER BY " & BuildOrderBy(strOrderBy)

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetRecord "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long) As DataSet

        ' Same query as GetDataSet. Failures are reported under the GetRecord name.
        Try

            Dim ds As DataSet
            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetRecord 2 "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact match only. Every value, strings included, is compared with "=", so "%" and "_"
        ' are literal characters here. A call with only a connection resolves to this overload and
        ' returns the whole table.
        Try

            Dim ds As DataSet
            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' This always uses "=", whatever the value type.
                strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)

            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddRange(aspParams)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetRecordLike 2 "

    ''' <summary>
    ''' Gets a data set from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <returns>The results of the query.</returns>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Like GetRecord with parameters, except that string values become LIKE patterns. There is
        ' no sort.
        Try

            Dim ds As DataSet
            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement

            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' LIKE or "=" is chosen by the runtime type of Value, as in GetDataSetLikeSort.
                If TypeOf (spParamTemp.Value) Is String Then
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParamTemp.ParameterName)
                Else
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
                End If

            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Create the command object
            Using cmdCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to the command object
                cmdCommand.Parameters.AddRange(aspParams)

                ' Create the Data Adapter
                Using daAdapter As New SqlDataAdapter(cmdCommand)

                    ' Create and load the dataset
                    ds = New DataSet
                    daAdapter.Fill(ds, "iInventory")
                End Using
            End Using

            Return ds

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

    End Function

#End Region


#Region " Public Function GetDataRow "

    ''' <summary>
    ''' Gets the first data row in an iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    '''<param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <returns>The requested <see cref="DataRow" /> object.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Stays Nothing when the query returns no rows, so callers must check before reading
        ' columns.
        Dim drProperty As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' If the connection has a pending transaction, SqlClient requires the command to carry
            ' it. Pass Nothing only when no transaction is open.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    Using dt As New DataTable("iInventory")
                        daAdapter.Fill(dt)
                        ' With no WHERE and no ORDER BY, SQL Server does not define which row
                        ' comes first. The whole table is still read to return that one row.
                        If dt.Rows.Count > 0 Then
                            drProperty = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        ' The return comes after the Try, so an empty result returns Nothing instead of throwing.
        Return drProperty

    End Function

#End Region


#Region " Public Function GetDataRow 2 "

    ''' <summary>
    ''' Gets the first data row in an iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    '''<param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    ''' <returns>The requested <see cref="DataRow" /> object.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row that matches every exact-match filter. When several rows match,
        ' which one comes first is not defined.
        Dim drProperty As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' This always uses "=", so wildcard characters in a string value are compared
                ' literally.
                strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' A SqlParameter can belong to only one parameter collection at a time. Pass new
                ' parameter objects rather than ones already added to another command.
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    Using dt As New DataTable("iInventory")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            drProperty = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return drProperty

    End Function

#End Region

    ''' <summary>
    ''' Like GetDataRow with parameters, except that string values become LIKE patterns. It returns
    ''' Nothing when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drProperty As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' A String value gets LIKE, and any other value, including Nothing or DBNull, gets
                ' "=".
                If TypeOf (spParamTemp.Value) Is String Then
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParamTemp.ParameterName)
                Else
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
                End If

            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    Using dt As New DataTable("iInventory")
                        daAdapter.Fill(dt)
                        ' When several rows match the pattern, which one is returned is not
                        ' defined.
                        If dt.Rows.Count > 0 Then
                            drProperty = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return drProperty

    End Function

#Region " Public Function GetDataRow 3 "

    ''' <summary>
    ''' Gets the first data row in an iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    '''<param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <returns>The requested <see cref="DataRow" /> object.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngInventoryID As Long) As DataRow

        ' Returns the row with this InventoryID, or Nothing when there is none.
        Dim drProperty As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the .NET value, so a Long is sent as
                ' bigint.
                cmdCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    Using dt As New DataTable("iInventory")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            drProperty = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return drProperty

    End Function

#End Region


#Region " Public Function GetDataTable "

    ''' <summary>
    ''' Gets a data table from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    '''<param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <returns>The requested <see cref="DataTable" /> object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' dtProperty is assigned only inside the Try. Every failure path throws, so the Return
        ' below is reached only after a successful Fill.
        Dim dtProperty As DataTable

        Try

            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Reads the whole table, unsorted, inside the given transaction.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    dtProperty = New DataTable("iInventory")
                    ' Fill opens a closed connection and closes it again afterwards. An open
                    ' connection stays open.
                    daAdapter.Fill(dtProperty)
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return dtProperty

    End Function

#End Region


#Region " Public Function GetDataTableSort "

    ''' <summary>
    ''' Gets a data table from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    '''<param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <returns>The requested <see cref="DataTable" /> object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Reads the whole table in the order given by the checked sort expression.
        Dim dtProperty As DataTable

        Try

            Dim strSQL As String

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    dtProperty = New DataTable("iInventory")
                    daAdapter.Fill(dtProperty)
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return dtProperty

    End Function

#End Region


#Region " Public Function GetDataTable 2 "

    ''' <summary>
    ''' Gets a data table from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    ''' <returns>The requested <see cref="DataTable" /> object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filters joined with AND. With no parameters, every row is returned.
        Dim dtProperty As DataTable

        Try

            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameter names must equal the placeholders written into the WHERE clause
                ' above.
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    dtProperty = New DataTable("iInventory")
                    daAdapter.Fill(dtProperty)
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return dtProperty

    End Function

#End Region


#Region " Public Function GetDataTableSort "

    ''' <summary>
    ''' Gets a data table from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    ''' <returns>The requested <see cref="DataTable" /> object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filters joined with AND, then sorted. A rejected sort expression fails
        ' before the database is queried.
        Dim dtProperty As DataTable

        Try

            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The ORDER BY is appended after the WHERE clause, as SQL requires.
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    dtProperty = New DataTable("iInventory")
                    daAdapter.Fill(dtProperty)
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return dtProperty

    End Function

#End Region


#Region " Public Function GetDataTableLike "

    ''' <summary>
    ''' Gets a data table from the iInventory table
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to use to connect.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to use for the transaction.</param>
    ''' <param name="aspParams">Zero or more optional parameters. A parameter may be null, but it must be empty.</param>
    ''' <returns>The requested <see cref="DataTable" /> object.</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Like GetDataTable with parameters, except that string values become LIKE patterns. There
        ' is no sort.
        Dim dtProperty As DataTable

        Try

            Dim strSQL As String
            Dim strWhere As List(Of String) = New List(Of String)

            ' Add a line to the SQL statement for each parameter
            ' The line should compare the database column name with the parameter name
            ' e.g. [iInventory].[EmployeeClassification] = @EmployeeClassification

            ' Create SQL statement
            strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            ' Loop through parameters to build a WHERE clause
            For Each spParamTemp As SqlParameter In aspParams
                ' All parameters are prefaced with "@". If one is not, somebody has made a structural change.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParamTemp.ParameterName)
                End If

                ' The runtime type of Value decides between LIKE and "=", not the column type.
                If TypeOf (spParamTemp.Value) Is String Then
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParamTemp.ParameterName)
                Else
                    strWhere.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParamTemp.ParameterName)
                End If

            Next spParamTemp

            ' Append WHERE clause to select statement
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdCommand)
                    dtProperty = New DataTable("iInventory")
                    daAdapter.Fill(dtProperty)
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Throw the exception through the application exception handler.
            Throw New ApplicationException(String.Format("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": {0}", ex.Message), ex)
        End Try

        Return dtProperty

    End Function

#End Region

End Class
