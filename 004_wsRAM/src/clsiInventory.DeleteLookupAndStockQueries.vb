' Reads, filters and deletes rows of the iInventory table, and fetches single stock, cost, unit
' and key values from it. The fill and delete routines that take SqlParameter lists build their
' WHERE clause from the parameter names: the leading '@' is stripped to get the column name, so
' each parameter must be named after a column, and the same parameters are then bound to the
' command. The two Lookup functions apply the same naming rule to an in-memory DataTable, but
' write the values as literals into a DataTable.Select filter instead of binding them. Overloads
' differ in who owns the connection: some open and close their own from
' ApplicationVariables.gConnectionString, while the rest run on a connection, and sometimes a
' transaction, that the caller has already opened. The fill, delete and lookup routines rethrow
' ThreadAbortException unchanged and wrap any other error in an ApplicationException that names
' the method and table, keeping the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsiInventory

#Region "Custom Search Functions"

#Region "Search Fill Functions"

    ''' <summary>
    ''' Fills the "iInventory" table of dsDataSet with the rows whose columns equal every given
    ''' parameter, joined with AND, and optionally sorted by strOrderBy. With no parameters the
    ''' WHERE clause is left out and every row is read. The query runs on the caller's connection
    ''' and transaction. Fill adds to any iInventory table already in the DataSet rather than
    ''' clearing it first.
    ''' </summary>
    Friend Shared Sub FillSort( _
        ByVal dsDataSet As DataSet, _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            strQuery = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each spParam In aspParams
                ' The name check runs before any SQL is built. The name without its '@' becomes
                ' the column, so a parameter named "@AssetID" produces "[AssetID] = @AssetID", and
                ' a name that is not a real column only fails later, when SQL Server runs the
                ' query.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(String.Concat( _
                        "Parameter name missing leading '@'. Parameter: ", spParam.ParameterName))
                End If

                ' Trim removes '@' from both ends of the name. Worked example: parameters
                ' "@AssetID" and "@LocationID" give the fields "[AssetID] = @AssetID" and
                ' "[LocationID] = @LocationID", which the Join below turns into " WHERE [AssetID]
                ' = @AssetID AND [LocationID] = @LocationID".
                lstFields.Add(String.Concat( _
                                  "[", _
                                  spParam.ParameterName.Trim(New Char() {"@"c}), _
                                  "] = ", _
                                  spParam.ParameterName))
            Next

            If lstFields.Count > 0 Then
                strQuery &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            ' strOrderBy is appended as written and must be a valid ORDER BY list, e.g.
            ' "[InventoryID] DESC". An empty string leaves out the ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strQuery &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strQuery, _
                                              scConnection, stTransaction)

                ' The caller's SqlParameter objects are attached to this command as they are. A
                ' parameter that already belongs to another command's collection cannot be added
                ' again, so each call needs newly created parameters.
                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaDataReader As New SqlDataAdapter(cmdSelect)
                    ' The rows land in a DataTable named "iInventory", which is created if it does
                    ' not exist. The Get and Lookup functions further down work on that name.
                    sdaDataReader.Fill(dsDataSet, "iInventory")
                End Using
            End Using
        Catch exThreadException As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught first and rethrown unchanged, so the general handler
            ' below never wraps a thread abort.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a bad column name, a closed connection or a transaction
            ' that belongs to a different connection, is rethrown with the table named and the
            ' original exception kept as InnerException.
            Throw New ApplicationException( _
                "clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub FillLike( _
        ByVal dsDataSet As DataSet, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            strQuery = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(String.Concat( _
                        "Parameter name missing leading '@'. Parameter: ", spParam.ParameterName))
                End If

                ' The choice depends on the runtime type of Value, not on the parameter's DbType.
                ' A DBNull or Nothing value takes the = branch, and under SQL Server's default
                ' ANSI_NULLS setting a comparison with NULL selects no rows.
                If TypeOf spParam.Value Is String Then
                    lstFields.Add(String.Concat( _
                                  "[", _
                                  spParam.ParameterName.Trim(New Char() {"@"c}), _
                                  "] LIKE ", _
                                  spParam.ParameterName))
                Else
                    ' Numbers, dates and booleans are compared exactly. For example, a Long
                    ' @LocationID of 7 gives "[LocationID] = @LocationID", and only rows whose
                    ' location is 7 are kept.
                    lstFields.Add(String.Concat( _
                                  "[", _
                                  spParam.ParameterName.Trim(New Char() {"@"c}), _
                                  "] = ", _
                                  spParam.ParameterName))
                End If
            Next

            If lstFields.Count > 0 Then
                strQuery &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, _
                                              scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaDataReader As New SqlDataAdapter(cmdSelect)
                    sdaDataReader.Fill(dsDataSet, "iInventory")
                End Using
            End Using
        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Combines FillLike matching with the ORDER BY of FillSort. strOrderBy follows the same rule:
    ''' a column list, or empty for no ORDER BY.
    ''' </summary>
    Friend Shared Sub FillLikeSort( _
        ByVal dsDataSet As DataSet, _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim strQuery As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            strQuery = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException(String.Concat( _
                        "Parameter name missing leading '@'. Parameter: ", spParam.ParameterName))
                End If

                ' Same string/LIKE split as FillLike. Example: a string @InventoryUnit and a Long
                ' @LocationID give "WHERE [InventoryUnit] LIKE @InventoryUnit AND [LocationID] =
                ' @LocationID".
                If TypeOf spParam.Value Is String Then
                    lstFields.Add(String.Concat( _
                                  "[", _
                                  spParam.ParameterName.Trim(New Char() {"@"c}), _
                                  "] LIKE ", _
                                  spParam.ParameterName))
                Else
                    lstFields.Add(String.Concat( _
                                  "[", _
                                  spParam.ParameterName.Trim(New Char() {"@"c}), _
                                  "] = ", _
                                  spParam.ParameterName))
                End If
            Next

            If lstFields.Count > 0 Then
                strQuery &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            ' The ORDER BY has to be appended after the WHERE clause, because SQL requires that
            ' order. Appending it earlier would make the statement fail to parse.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strQuery &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strQuery, _
                                              scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaDataReader As New SqlDataAdapter(cmdSelect)
                    sdaDataReader.Fill(dsDataSet, "iInventory")
                End Using
            End Using
        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

#End Region

#End Region

#Region "Standard Search Functions"

#Region "Search Fill Functions"

    ''' <summary>
    ''' Loads the rows with one InventoryID into the "iInventory" table of dsDataSet, using the
    ''' caller's connection and transaction. If no row matches, the table is still created but gets
    ''' no rows.
    ''' </summary>
    Friend Shared Sub Fill( _
        ByVal dsDataSet As DataSet, _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngInventoryID As Long)

        Try
            Dim strQuery As String

            strQuery = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            Using cmdSelect As New SqlCommand(strQuery, _
                                              scConnection, stTransaction)

                ' AddWithValue infers the SQL type from the Long, which gives a bigint parameter
                ' for the InventoryID comparison.
                cmdSelect.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                Using sdaDataReader As New SqlDataAdapter(cmdSelect)
                    sdaDataReader.Fill(dsDataSet, "iInventory")
                End Using
            End Using
        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

#End Region

#End Region

#Region "Deletion Functions"

    ''' <summary>
    ''' Deletes the rows with one InventoryID on a connection it opens and closes itself. That
    ''' connection is separate from any connection a caller holds, so the delete commits on its own
    ''' and cannot join the caller's transaction. If no row matches, nothing is deleted and no error
    ''' is raised, because the affected-row count is ignored.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngInventoryID As Long)

        Try

            ' Delete statement
            Dim strDelete As String

            ' Build the delete statement
            strDelete = "DELETE FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Instantiate and open a new connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                ' The connection has to be opened before ExecuteNonQuery. A SqlCommand never opens
                ' its connection by itself, unlike the data adapter used in the Fill routines.
                scConnection.Open()

                ' Instantiate a new command
                Using cmdDelete As New SqlCommand(strDelete, scConnection)

                    ' Add parameters
                    cmdDelete.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    ' Execute the delete
                    cmdDelete.ExecuteNonQuery()

                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Add the additional error information
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes, on its own connection, the rows whose columns equal every given parameter, joined
    ''' with AND. Called with no parameters, the WHERE clause is left out and the statement removes
    ''' every row of iInventory.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)

        Try
            'Local variables
            Dim strDelete As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            ' Build the DELETE statement
            strDelete = "DELETE FROM [iInventory]"
            'open new connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open the sql connection
                scConnection.Open()
                ' The names are checked after the connection is open. A name without '@' throws
                ' inside the Using block, which disposes the connection before the outer catch
                ' wraps the error.
                For Each spParam In aspParams
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException(String.Concat( _
                    "Parameter name missing leading '@'. Parameter: ", spParam.ParameterName))
                    End If

                    ' Same column rule as the fill routines. For example, "@LocationID" with value
                    ' 3 gives "[LocationID] = @LocationID", so every inventory row at location 3
                    ' is deleted.
                    lstFields.Add(String.Concat( _
                            "[", _
                            spParam.ParameterName.Trim(New Char() {"@"c}), _
                            "] = ", _
                            spParam.ParameterName))
                Next

                If lstFields.Count > 0 Then
                    strDelete &= " WHERE " & Join(lstFields.ToArray(), " AND ")
                End If

                'Instantiate a new command object
                Using cmdDetele As New SqlCommand(strDelete, scConnection)
                    cmdDetele.Parameters.AddRange(aspParams)

                    'Execute the delete
                    cmdDetele.ExecuteNonQuery()

                End Using
                ' Close is called explicitly, and the End Using that follows disposes the
                ' connection as well.
                scConnection.Close()
            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows with one InventoryID on a connection the caller has already opened, without
    ''' a transaction. If that connection has a pending local transaction, SqlClient refuses to run
    ''' the command; use the transaction overload in that case.
    ''' </summary>
    Friend Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal lngInventoryID As Long)

        Try

            ' Delete statement
            Dim strDelete As String

            ' Build the delete statement
            strDelete = "DELETE FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Instantiate a new command
            Using cmdDelete As New SqlCommand(strDelete, scConnection)

                ' Add parameters
                cmdDelete.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                ' Execute the delete
                cmdDelete.ExecuteNonQuery()

            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Add the additional error information
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-based delete on the caller's open connection without a transaction. As in the
    ''' other overloads, an empty parameter list deletes the whole table.
    ''' </summary>
    Friend Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal ParamArray aspParams() As SqlParameter)

        Try


            'Local variables
            Dim strDelete As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            ' Build the DELETE statement
            strDelete = "DELETE FROM [iInventory]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                ' The same rule as the fill routines: the name without its '@' is the column, and
                ' the value is bound by the same parameter.
                lstFields.Add( _
                    "[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strDelete &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            ' Instantiate a new command object
            Using cmdDetele As New SqlCommand(strDelete, scConnection)

                cmdDetele.Parameters.AddRange(aspParams)

                ' Execute the delete
                cmdDetele.ExecuteNonQuery()
            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the delete inside stTransaction, so it stays uncommitted until the caller commits and
    ''' is undone if the caller rolls back. stTransaction must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Delete( _
        ByVal scConnection As SqlConnection, _
        ByVal stTransaction As SqlTransaction, _
        ByVal lngInventoryID As Long)

        Try

            ' Delete statement
            Dim strDelete As String

            ' Build the delete statement
            strDelete = "DELETE FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Instantiate a new command
            Using cmdDelete As New SqlCommand(strDelete, scConnection, stTransaction)

                ' Add parameters
                cmdDelete.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                ' Execute the delete
                cmdDelete.ExecuteNonQuery()

            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Add the additional error information
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-based delete inside the caller's transaction on the caller's connection. With no
    ''' parameters, it deletes every row within that transaction.
    ''' </summary>
    Friend Shared Sub Delete( _
       ByVal scConnection As SqlConnection, _
       ByVal stTransaction As SqlTransaction, _
       ByVal ParamArray aspParams() As SqlParameter)

        Try
            'Local variables
            Dim strDelete As String
            Dim spParam As SqlParameter
            Dim lstFields As List(Of String) = New List(Of String)

            ' Build the DELETE statement
            strDelete = "DELETE FROM [iInventory]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                lstFields.Add( _
                    "[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strDelete &= " WHERE " & Join(lstFields.ToArray(), " AND ")
            End If

            ' Instantiate a new command object
            Using cmdDetele As New SqlCommand(strDelete, scConnection, stTransaction)

                cmdDetele.Parameters.AddRange(aspParams)

                ' Execute the delete
                cmdDetele.ExecuteNonQuery()
            End Using

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Table Search Functions"

    ''' <summary>
    ''' Searches an in-memory DataTable, not the database, and returns the first row that matches
    ''' every parameter, or Nothing if none does. Each value is turned into a literal in a
    ''' DataTable.Select filter expression, according to its runtime type.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable( _
        ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim lstFields As List(Of String) = New List(Of String)

        Try
            Dim spParam As SqlParameter
            Dim drr() As DataRow

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                ' For strings, embedded single quotes are doubled so the literal stays intact. For
                ' example, O'Neil becomes "Name = 'O''Neil'". The column name is not bracketed, so
                ' it must be a plain identifier in DataColumn expression syntax.
                If TypeOf spParam.Value Is String Then
                    lstFields.Add(String.Concat( _
                                  spParam.ParameterName.Substring(1), _
                                  " = '", CType(spParam.Value, String).Replace("'", "''"), "'"))
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating a Boolean gives "True" or "False". The filter reads
                    ' "InventorySync = 'True'", and the expression engine converts the quoted text
                    ' to a Boolean when it compares against the column.
                    lstFields.Add( _
                        spParam.ParameterName.Substring(1) & " = '" & _
                        CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are written between # marks in the invariant culture's month/day/year
                    ' form, which is the form DataTable expressions parse, whatever the current
                    ' culture is.
                    lstFields.Add(String.Format( _
                                  Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                  spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers are formatted with the invariant culture so the decimal separator is
                    ' always '.'. A cost of 12.5 gives "InventoryCost = 12.5" even under a culture
                    ' that would print "12,5". Strings never reach this branch, because the string
                    ' case is tested first.
                    lstFields.Add(String.Format( _
                                  Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                  spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' DBNull and any other type that none of the branches match end here, so these
                    ' lookups cannot test a column for null.
                    Throw New ApplicationException( _
                        "Cannot select by data type '" & _
                        spParam.Value.GetType.ToString & _
                        "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters, the joined filter is an empty string. Select then returns every
            ' row, and the first row of the table is returned.
            drr = dtTable.Select( _
                String.Join(" AND ", lstFields.ToArray()))

            ' Select returns an empty array rather than Nothing when no row matches. Both cases
            ' are checked, and either one yields Nothing.
            If drr Is Nothing OrElse drr.Length = 0 Then Return Nothing

            Return drr(0)
        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.LookupDataRowFromTable: Error filtering data in table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters dtTable with the same literal-building rules as LookupDataRowFromTable and returns a
    ''' new table that holds copies of every matching row. When nothing matches, the result is an
    ''' empty table with the same columns.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable( _
        ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim lstFields As List(Of String) = New List(Of String)
        Dim spParam As SqlParameter
        Dim drr() As DataRow
        Dim dr As DataRow
        Dim dtReturnTable As DataTable

        Try
            ' Clone copies only the schema (columns, constraints), not the rows. The rows are
            ' imported into this copy below.
            dtReturnTable = dtTable.Clone()
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    lstFields.Add( _
                        spParam.ParameterName.Substring(1) & " = '" & _
                        CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstFields.Add( _
                        spParam.ParameterName.Substring(1) & " = '" & _
                         CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstFields.Add(String.Format( _
                                  Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                  spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstFields.Add(String.Format( _
                                  Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                  spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException( _
                        "Cannot select by data type '" & _
                        spParam.Value.GetType.ToString & _
                        "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            drr = dtTable.Select( _
                String.Join(" AND ", lstFields.ToArray()))

            If Not drr Is Nothing Then
                For Each dr In drr
                    ' ImportRow copies the row's values and row state into the new table. Changes
                    ' made to the returned rows do not affect dtTable.
                    dtReturnTable.ImportRow(dr)
                Next
            End If

        Catch exThreadException As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsiInventory.LookupDataTableFromTable: Error filtering data in table ""iInventory"": " & _
                ex.Message, ex)
        End Try

        ' Reached only on success, because every failure leaves through the throw in the catch.
        Return dtReturnTable
    End Function

#End Region

    ''' <summary>
    ''' Reads InventoryInStockQty for one InventoryID on the caller's already-open connection. The
    ''' connection must have no other open reader, unless it allows multiple active result sets.
    ''' </summary>
    Friend Shared Function GetStockQty(ByVal SqlConnection As SqlClient.SqlConnection, _
                                       ByVal lngInventoryID As Long) As Integer

        Dim strSQL As String
        Dim SqlReader As SqlClient.SqlDataReader
        ' Nothing for an Integer is 0. A missing row and a NULL quantity therefore both return 0,
        ' just like a genuine stock of zero. If several rows matched, the last one read would win.
        Dim iQTY As Integer = Nothing

        strSQL = "SELECT InventoryInStockQty FROM iInventory WHERE (InventoryID = @InventoryID)"

        Using SqlCmd = New SqlClient.SqlCommand(strSQL, _
                                                SqlConnection)
            ' Add Parameters to Command Object
            SqlCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
            'Execute the Command get the result set
            SqlReader = SqlCmd.ExecuteReader()

            'Read the result set the get the data
            While SqlReader.Read
                If SqlReader(0) IsNot DBNull.Value Then
                    iQTY = CType(SqlReader(0), Integer)
                End If
            End While
            'Close the reader
            SqlReader.Close()
        End Using

        Return iQTY

    End Function

    ''' <summary>
    ''' Returns the InventoryID itself when a row with that key exists and 0 otherwise, so callers
    ''' can use it as an existence check on the caller's open connection.
    ''' </summary>
    Friend Shared Function GetID(ByVal SqlConnection As SqlClient.SqlConnection, _
                                 ByVal lngInventoryID As Long) As Long

        Dim strSQL As String
        Dim SqlReader As SqlClient.SqlDataReader
        Dim lngID As Long = Nothing

        strSQL = "SELECT InventoryID FROM iInventory WHERE (InventoryID = @InventoryID)"

        Using SqlCmd = New SqlClient.SqlCommand(strSQL, _
                                                SqlConnection)
            ' Add Parameters to Command Object
            SqlCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
            'Execute the Command get the result set
            SqlReader = SqlCmd.ExecuteReader()

            'Read the result set the get the data
            While SqlReader.Read
                If SqlReader(0) IsNot DBNull.Value Then
                    lngID = CType(SqlReader(0), Long)
                End If
            End While
            'Close the reader
            SqlReader.Close()
        End Using

        Return lngID

    End Function


    ''' <summary>
    ''' Adds up InventoryInStockQty over every inventory row of one asset, across all locations, on
    ''' the caller's open connection. SUM over no rows still yields one row holding NULL, which is
    ''' skipped, so an asset with no inventory returns 0.
    ''' </summary>
    Friend Shared Function GetInStockTotal( _
        ByVal cnn As SqlClient.SqlConnection, _
        ByVal lngAssetID As Long) As Integer

        Dim strSQL As String
        Dim iInStock As Integer = Nothing

        strSQL = "SELECT SUM(InventoryInStockQty) AS Qty FROM iInventory WHERE (AssetID = @AssetID)"


        Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID)

        Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        While dtrReader.Read
            If dtrReader(0) IsNot DBNull.Value Then
                ' CType converts the SUM result to Integer. For example, rows holding 4 and 6
                ' return 10.
                iInStock = CType(dtrReader(0), Integer)
            End If
        End While
        'Close the reader
        dtrReader.Close()

        Return iInStock

    End Function

    ''' <summary>
    ''' Looks up the LocationID of one inventory row on a connection it opens itself. When no row
    ''' matches, the loop never runs and the default 0 is returned. Errors are not wrapped here.
    ''' </summary>
    Friend Shared Function GetLocationID( _
        ByVal lngInventoryID As Long) As Long

        Dim strSQL As String
        Dim lngLocationID As Long

        strSQL = "SELECT LocationID FROM iInventory WHERE (InventoryID = @InventoryID)"

        Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
            cnn.Open()
            cmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)

            Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader()

            While dtrReader.Read
                lngLocationID = CType(dtrReader(0), Long)
            End While
            'Close the reader
            dtrReader.Close()
            cnn.Close()
        End Using


        Return lngLocationID

    End Function

    ''' <summary>
    ''' Looks up the AssetID of one inventory row on its own connection, the same way as
    ''' GetLocationID. It returns 0 when the InventoryID does not exist.
    ''' </summary>
    Friend Shared Function GetAssetID( _
       ByVal lngInventoryID As Long) As Long

        Dim strSQL As String
        Dim lngAssetID As Long

        strSQL = "SELECT AssetID FROM iInventory WHERE (InventoryID = @InventoryID)"

        Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
            cnn.Open()
            cmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)

            Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader()

            While dtrReader.Read
                lngAssetID = CType(dtrReader(0), Long)
            End While
            'Close the reader
            dtrReader.Close()
            cnn.Close()
        End Using


        Return lngAssetID

    End Function

    ''' <summary>
    ''' Moves every inventory row of lngAssetID, at every location, to lngNewAssetID on the caller's
    ''' open connection, without a transaction. If no row has the old asset, nothing changes and no
    ''' error is raised.
    ''' </summary>
    Friend Shared Sub UpdateAssetID( _
        ByVal scConnection As SqlConnection, _
        ByVal lngAssetID As Long, ByVal lngNewAssetID As Long)

        Dim strUpdateQuery As String

        ' Build the update SQL statement
        strUpdateQuery = "UPDATE iInventory SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"

        ' Instantiate a new command object
        Using cmdUpdate As New SqlCommand(strUpdateQuery, scConnection)

            ' Build the parameters
            cmdUpdate.Parameters.AddWithValue("@AssetID", lngAssetID)
            ' The order in which the parameters are added does not matter, because SqlClient binds
            ' them to @AssetID and @NewAssetID by name.
            cmdUpdate.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)

            ' Execute the update
            cmdUpdate.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the InventoryUnit of the row for one asset at one location. It returns Nothing when
    ''' no row matches or the unit is NULL, and if several rows matched, the last one read wins.
    ''' </summary>
    Friend Shared Function GetUnit( _
        ByVal SQLConnection As SqlConnection, _
        ByVal lngAssetID As Long, ByVal lngLocationID As Long) As String

        Dim strSQL As String
        Dim strUnit As String = Nothing

        strSQL = "SELECT InventoryUnit FROM iInventory WHERE (AssetID = @AssetID) AND (LocationID = @LocationID)"

        Dim cmd As New SqlClient.SqlCommand(strSQL, SQLConnection)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
        cmd.Parameters.AddWithValue("@LocationID", lngLocationID)

        Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader()

        While dtrReader.Read
            If dtrReader(0) IsNot DBNull.Value Then
                strUnit = CType(dtrReader(0), String)
            End If
        End While
        'Close the reader
        dtrReader.Close()

        Return strUnit

    End Function

    ''' <summary>
    ''' Returns the InventoryCost for one asset at one location on the caller's open connection. It
    ''' returns 0 when no row matches or the cost is NULL, so a missing row cannot be told apart
    ''' from a zero cost.
    ''' </summary>
    Friend Shared Function GetCost( _
        ByVal SQLConnection As SqlConnection, _
        ByVal lngAssetID As Long, ByVal lngLocationID As Long) As Decimal

        Dim strSQL As String
        Dim decCost As Decimal = 0

        strSQL = "SELECT InventoryCost FROM iInventory WHERE (AssetID = @AssetID) AND (LocationID = @LocationID)"

        Dim cmd As New SqlClient.SqlCommand(strSQL, SQLConnection)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
        cmd.Parameters.AddWithValue("@LocationID", lngLocationID)

        Dim dtrReader As SqlClient.SqlDataReader = cmd.ExecuteReader()

        While dtrReader.Read
            If Not dtrReader(0) Is DBNull.Value Then
                decCost = CType(dtrReader(0), Decimal)
            End If
        End While
        'Close the reader
        dtrReader.Close()

        Return decCost

    End Function

    ''' <summary>
    ''' Performs the same single-row delete as Delete(lngInventoryID), on its own connection. Unlike
    ''' the Friend members, it is Public, and its error message names clsiInventory.Delete, so
    ''' failures read the same as from that method.
    ''' </summary>
    Public Shared Sub Remove(ByVal lngInventoryID As Long)

        Try

            ' Delete statement
            Dim strDelete As String

            ' Build the delete statement
            strDelete = "DELETE FROM [iInventory] WHERE [InventoryID] = @InventoryID"

            ' Instantiate and open a new connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                ' Instantiate a new command
                Using cmdDelete As New SqlCommand(strDelete, scConnection)

                    ' Add parameters
                    cmdDelete.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    ' Execute the delete
                    cmdDelete.ExecuteNonQuery()

                End Using

                ' Close the connection
                scConnection.Close()
            End Using

        Catch ex As Exception
            ' Add the additional error information
            Throw New ApplicationException( _
                "clsiInventory.Delete: Error deleting data from table ""iInventory"": " & _
                ex.Message, ex)
        End Try
    End Sub

End Class
