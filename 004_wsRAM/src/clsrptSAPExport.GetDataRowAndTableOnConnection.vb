' Reads rows of the rptSAPExport table into a DataSet, a DataTable or a single DataRow. Each
' method runs one SELECT of the same five columns. The filtered variants build their WHERE clause
' from the names of the SqlParameter objects passed in: the name without its '@' becomes the
' column, and the parameter object itself is bound to the command, so values are never put into
' the SQL text. The "Like" variants compare String values with LIKE and all other values with =,
' while the other filtered variants use = for every value. Sorted variants append an ORDER BY
' built from CheckedOrderBy, and GetRecordLike is the only method that opens its own connection,
' from gConnectionString, instead of using the caller's. Any failure except a thread abort reaches
' the caller as an ApplicationException that names the table and keeps the original exception as
' InnerException.
Imports System.Text.RegularExpressions

#Region "clsrptSAPExport"

Partial Friend NotInheritable Class clsrptSAPExport

#Region "Public Methods"
#Region "Public - Get Records"

    ''' <summary>
    ''' Returns a new DataSet holding the rows that match every given parameter, with strings
    ''' matched by LIKE. With no parameters, the WHERE clause is left out and the whole table is
    ''' returned. It needs no connection from the caller, because it creates, opens and disposes its
    ''' own.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try

            Dim sSQL As String
            ' Holds one condition per parameter, kept in the order the parameters were passed.
            Dim alParamList As New List(Of String)

            ' The same five columns are selected in every method of this class, so results from
            ' any of them share one schema.
            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                ' A name without the leading '@' is rejected before anything is sent to the
                ' server. Because this throw sits inside the Try, the catch below wraps it again,
                ' so the text shows up after the table-error prefix and this exception becomes the
                ' InnerException.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' you can't use LIKE with non-text fields, so ::
                    If TypeOf spParamTemp.Value Is String Then
                        ' "string" type, so use LIKE
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParamTemp.ParameterName)
                    Else
                        ' not a "string" type, so use =
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                    End If
                End If
            Next
            ' Join puts AND between the conditions, so a row must meet all of them. Example:
            ' @SAPExportCode = "AB%" and @SAPExportQuantity = 5 produce " WHERE [SAPExportCode]
            ' LIKE @SAPExportCode AND [SAPExportQuantity] = @SAPExportQuantity", which matches
            ' codes starting with AB whose quantity is 5.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            ' The Using blocks dispose the command, the adapter and this connection even when Fill
            ' throws.
            Using cnDatabase As New SqlClient.SqlConnection(gConnectionString)
                cnDatabase.Open()

                Using cmdRecord = New SqlClient.SqlCommand(sSQL, cnDatabase)
                    ' The parameter objects named in the WHERE text are bound here, so each @name
                    ' in the SQL finds its value. A SqlParameter already held by another command's
                    ' collection cannot be added again, so each call needs parameter instances
                    ' that are not attached to any other command.
                    cmdRecord.Parameters.AddRange(aspParams)
                    Using daRecord = New SqlClient.SqlDataAdapter(cmdRecord)
                        'DataAdapter to contain the results returned by the SQL
                        GetRecordLike = New DataSet()
                        ' The rows go into a table named "rptSAPExport" inside the DataSet, and
                        ' callers look the table up by that name.
                        daRecord.Fill(GetRecordLike, "rptSAPExport")
                    End Using
                End Using
                cnDatabase.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so the wrapper below does not turn it into a
            ' data error.
            Throw
        Catch exError As Exception
            ' Every other failure, including the missing-'@' check, is wrapped here. The original
            ' message is appended and the original exception is kept as InnerException.
            Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport""" &
                                                                                                ": " & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. There is no
    ''' ORDER BY, so the server decides which row comes first. Fill opens a closed connection and
    ''' closes it again afterwards, but leaves an already open connection open, so callers may pass
    ''' either.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlClient.SqlConnection) As DataRow
        ' Setting the result to Nothing first means the empty-table path runs past the Using
        ' blocks and returns Nothing.
        GetDataRow = Nothing
        Try
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport]"
            Using cmdCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Using dtCustomer As New DataTable("rptSAPExport")
                        daCustomer.Fill(dtCustomer)
                        If dtCustomer.Rows.Count > 0 Then
                            ' Only the first row is kept and any further rows are ignored.
                            Return dtCustomer.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' The wrapped message names GetDataRow and the table, and the cause stays reachable
            ' through InnerException.
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " _
                                                                                    & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every parameter's value, or Nothing when no row
    ''' matches. Unlike GetDataRowLike, string values here are also compared with =, so a '%' in a
    ''' value is matched as a literal character, not as a wildcard.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRow = Nothing
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' Trim strips '@' from both ends of the name, so "@SAPExportCode" gives
                    ' "[SAPExportCode] = @SAPExportCode". Each parameter must therefore be named
                    ' after the column it filters.
                    alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                End If
            Next
            ' An empty parameter array adds no WHERE clause, so this overload then returns the
            ' table's first row, just like the parameterless GetDataRow.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            Using cmdCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                ' Binding the array after the SQL text is built keeps each @name in the WHERE
                ' clause paired with the parameter of the same name.
                cmdCustomer.Parameters.AddRange(aspParams)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Using dtCustomer As New DataTable("rptSAPExport")
                        daCustomer.Fill(dtCustomer)
                        ' The table can hold several matching rows, but only Rows(0) is returned.
                        If dtCustomer.Rows.Count > 0 Then
                            Return dtCustomer.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " _
                                                      & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row matching all the parameters, with String values compared by LIKE, so
    ''' callers can pass patterns such as "AB%". A string with no % or _ in it then behaves like an
    ''' equality test. Returns Nothing when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        GetDataRowLike = Nothing
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                ' The check runs for each parameter in turn, so the first badly named one stops
                ' the whole query before any SQL is built or sent.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' you can't use LIKE with non-text fields, so ::
                    If TypeOf spParamTemp.Value Is String Then
                        ' "string" type, so use LIKE
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParamTemp.ParameterName)
                    Else
                        ' not a "string" type, so use =
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                    End If
                End If
            Next
            ' The choice between LIKE and = depends on the runtime type of Value. A DBNull value
            ' is not a String, so it gets =, and under the default ANSI_NULLS setting "= NULL"
            ' matches no row.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            ' The query runs on the caller's connection, which this method does not dispose.
            Using cmdCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                ' AddRange takes the same objects the WHERE text was built from, so names and
                ' values stay in step.
                cmdCustomer.Parameters.AddRange(aspParams)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Using dtCustomer As New DataTable("rptSAPExport")
                        daCustomer.Fill(dtCustomer)
                        ' Without an ORDER BY, which of several matching rows comes back first is
                        ' up to the server.
                        If dtCustomer.Rows.Count > 0 Then
                            Return dtCustomer.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Thread aborts pass through without wrapping, the same as in every method here.
            Throw
        Catch exError As Exception
            ' All other failures are wrapped with the table name and the original exception as
            ' InnerException.
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " _
                                                      & exError.Message, exError)
        End Try
    End Function

    ' by row ID
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal guidSAPExportID As Guid) As DataRow
        ' Looks up a row by its SAPExportID and returns Nothing when no row has that ID. The ID is
        ' a fixed, named parameter, so callers pass a Guid instead of building a SqlParameter.
        GetDataRow = Nothing
        Try
            ' The WHERE clause is fixed text here, so no parameter names need to be checked.
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport] " &
                            "WHERE [SAPExportID] = @SAPExportID"
            Using cmdCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so @SAPExportID is sent as a
                ' uniqueidentifier.
                cmdCustomer.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Using dtCustomer As New DataTable("rptSAPExport")
                        daCustomer.Fill(dtCustomer)
                        If dtCustomer.Rows.Count > 0 Then
                            Return dtCustomer.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataRow: Error retrieving data from table ""rptSAPExport"": " _
                                                      & exError.Message, exError)
        End Try
    End Function

#End Region

#Region "Public - Get DataTables"

    ' Return DataTable filled with all records
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable
        ' Returns every row in a new DataTable named rptSAPExport. An empty table still gives a
        ' DataTable with zero rows, never Nothing.
        Try
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport]"
            Using scCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    ' The DataTable is created outside any Using, so it is still usable after the
                    ' return and the caller owns it.
                    Dim dtResults As New DataTable("rptSAPExport")
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                            & exError.Message, exError)
        End Try
    End Function

    ' Return DataTable filled with all records ordered by strOrderBy
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable
        ' Returns all rows sorted by strOrderBy. The sort text cannot be a bound parameter,
        ' because a parameter in ORDER BY is treated as a value, not a column name. It is
        ' therefore passed through CheckedOrderBy and the result is joined into the SQL text.
        Try
            ' ORDER BY comes last, after FROM, as SQL requires.
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport] " &
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using scCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    Dim dtResults As New DataTable("rptSAPExport")
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                            & exError.Message, exError)
        End Try
    End Function

    ' Same as GetDataTable but uses WHERE clause
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Returns all rows whose columns equal every parameter's value. Strings are compared with
        ' =, so wildcards are not expanded, and no parameters gives the whole table.
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' Each condition is an equality on the column named by the parameter, e.g.
                    ' "@SAPExportQuantity" becomes "[SAPExportQuantity] = @SAPExportQuantity".
                    alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                End If
            Next
            ' The conditions are joined with AND. Example: with @SAPExportCode = "X1" and
            ' @SAPExportQuantity = 3, only rows having both values are returned.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                ' The parameter objects join this command's collection, so they cannot be reused
                ' on another command.
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    Dim dtResults As New DataTable("rptSAPExport")
                    ' With no matching rows, the returned table is empty rather than Nothing.
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

    ' WHERE sort version of the above
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Same filter as the parameter overload of GetDataTable, with the rows then sorted by
        ' strOrderBy.
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                End If
            Next
            ' The WHERE clause is added before the ORDER BY, because SQL needs that order. With no
            ' parameters, only the sort is appended.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")
            ' Whatever CheckedOrderBy returns is inserted into the SQL text as it is.
            sSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    Dim dtResults As New DataTable("rptSAPExport")
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter, with String values compared by LIKE and other
    ''' values by =, in a DataTable that may be empty.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                ' A name without '@' stops the query, and the catch below wraps the error.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' you can't use LIKE with non-text fields, so ::
                    If TypeOf spParamTemp.Value Is String Then
                        ' "string" type, so use LIKE
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParamTemp.ParameterName)
                    Else
                        ' not a "string" type, so use =
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                    End If
                End If
            Next
            ' Example: @SAPExportDescription = "%pump%" gives " WHERE [SAPExportDescription] LIKE
            ' @SAPExportDescription", matching any description that contains pump.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                ' The @names in the WHERE text and the parameters bound here come from the same
                ' array.
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    Dim dtResults As New DataTable("rptSAPExport")
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Filters like GetDataTableLike, then sorts by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    ' you can't use LIKE with non-text fields, so ::
                    If TypeOf spParamTemp.Value Is String Then
                        ' "string" type, so use LIKE
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParamTemp.ParameterName)
                    Else
                        ' not a "string" type, so use =
                        alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                    End If
                End If
            Next
            ' With no parameters, no WHERE is added and the whole table is sorted.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")
            ' The ORDER BY follows the WHERE clause, so the sort applies only to the filtered
            ' rows.
            sSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    Dim dtResults As New DataTable("rptSAPExport")
                    sdaCustomer.Fill(dtResults)
                    Return dtResults
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

    ' by row ID
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal guidSAPExportID As Guid) As DataTable
        ' Returns a DataTable holding the row with this SAPExportID, or an empty table when none
        ' has it. Callers check Rows.Count, since the result is never Nothing.
        Try
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport] " &
                            "WHERE [SAPExportID] = @SAPExportID"
            Using cmdCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Guid is bound as @SAPExportID, so the ID never becomes part of the SQL text.
                cmdCustomer.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Dim dtCustomer As New DataTable("rptSAPExport")
                    daCustomer.Fill(dtCustomer)
                    ' The table outlives the Using blocks because only the command and the adapter
                    ' are disposed.
                    Return dtCustomer
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                        & exError.Message, exError)
        End Try
    End Function

    ''' <summary>
    ''' Selects by SAPExportID like the Guid overload of GetDataTable, then applies the sort to
    ''' those rows.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal guidSAPExportID As Guid) As DataTable
        Try
            ' The fixed WHERE clause comes before the ORDER BY appended from CheckedOrderBy.
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport] " &
                            "WHERE [SAPExportID] = @SAPExportID " &
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using cmdCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Guid is bound here after the SQL text, including the ORDER BY, has been
                ' built.
                cmdCustomer.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                Using daCustomer As New SqlClient.SqlDataAdapter(cmdCustomer)
                    Dim dtCustomer As New DataTable("rptSAPExport")
                    daCustomer.Fill(dtCustomer)
                    Return dtCustomer
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " _
                                                                                        & exError.Message, exError)
        End Try
    End Function

#End Region

#Region "Public - Get DataSets"
    ''' <summary>
    ''' Returns the whole table in a new DataSet, using the caller's connection instead of opening
    ''' one as GetRecordLike does.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet
        Try
            Dim sSQL As String
            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            Using cmdRecord = New SqlClient.SqlCommand(sSQL, scConnection)
                Using daRecord = New SqlClient.SqlDataAdapter(cmdRecord)
                    ' The function name is the result variable, so this new DataSet is what the
                    ' method returns when Fill succeeds.
                    GetDataSet = New DataSet()
                    ' Fill adds the rows under the table name "rptSAPExport" inside the DataSet.
                    daRecord.Fill(GetDataSet, "rptSAPExport")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " _
                                                                                        & exError.Message, exError)
        End Try
    End Function

    ' Return DataSet filled with all records ordered by strOrderBy
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet
        ' Returns the whole table sorted by strOrderBy in a new DataSet, with the sort text taken
        ' from CheckedOrderBy.
        Try
            Dim strSQL = "SELECT [SAPExportID], " &
                            "[SAPExportCtreated], " &
                            "[SAPExportCode], " &
                            "[SAPExportDescription], " &
                            "[SAPExportQuantity] " &
                            "FROM [rptSAPExport] " &
                            "ORDER BY " & CheckedOrderBy(strOrderBy)
            Using scCustomer As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    ' The DataSet is assigned to the function name before Fill, so it becomes the
                    ' return value.
                    GetDataSetSort = New DataSet()
                    sdaCustomer.Fill(GetDataSetSort, "rptSAPExport")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " _
                                                                                        & exError.Message, exError)
        End Try
    End Function

    ' Same as GetDataSet but uses WHERE clause
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Returns, in a DataSet, the rows whose columns equal every parameter's value, with = used
        ' even for strings.
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                ' The parameter name must start with '@' because the column name is taken from it
                ' after the '@' is stripped.
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                End If
            Next
            ' Example: with @SAPExportCode = "AB%" the clause is " WHERE [SAPExportCode] =
            ' @SAPExportCode", so only codes that are literally "AB%" match.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                ' Binding these parameters ties them to this command, so fresh parameter objects
                ' are needed for another call.
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    GetDataSet = New DataSet()
                    sdaCustomer.Fill(GetDataSet, "rptSAPExport")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

    ' WHERE sort version of the above
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Works like the parameter overload of GetDataSet, with the filtered rows sorted by
        ' strOrderBy.
        Try
            Dim sSQL As String
            Dim alParamList As New List(Of String)

            sSQL = "SELECT [SAPExportID], " &
                    "[SAPExportCtreated], " &
                    "[SAPExportCode], " &
                    "[SAPExportDescription], " &
                    "[SAPExportQuantity] " &
                    "FROM [rptSAPExport]"

            ' build the WHERE clause
            For Each spParamTemp As SqlClient.SqlParameter In aspParams
                If Not spParamTemp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                                                       "Parameter: " & spParamTemp.ParameterName)
                Else
                    alParamList.Add("[" & spParamTemp.ParameterName.Trim(New Char() {"@"}) & "] = " & spParamTemp.ParameterName)
                End If
            Next
            ' The AND-joined equality conditions are added only when at least one parameter was
            ' given.
            If alParamList.Count > 0 Then sSQL &= " WHERE " & Join(alParamList.ToArray, " AND ")
            ' The ORDER BY is appended after the optional WHERE, because SQL requires WHERE to
            ' come first.
            sSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            Using scCustomer As New SqlClient.SqlCommand(sSQL, scConnection)
                scCustomer.Parameters.AddRange(aspParams)
                Using sdaCustomer As New SqlClient.SqlDataAdapter(scCustomer)
                    ' The DataSet returned through the function name holds a single table called
                    ' "rptSAPExport".
                    GetDataSetSort = New DataSet()
                    sdaCustomer.Fill(GetDataSetSort, "rptSAPExport")
                End Using
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " _
                                                                                       & exError.Message, exError)
        End Try
    End Function

#End Region
#End Region

#Region "Private Methods"

#End Region
End Class

#End Region
