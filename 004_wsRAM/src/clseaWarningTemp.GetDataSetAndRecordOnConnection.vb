' Reads rows of the eaWarningTemp table through a caller-supplied SqlConnection and returns them
' as a DataTable, a DataSet or a single DataRow. Every method sends the same six-column SELECT.
' They differ in the filter, which is none, the WarningTempID key, or caller SqlParameters whose
' names also serve as column names. They also differ in whether an ORDER BY is appended, which
' CheckOrderBy first checks and rebuilds against astrSortColumns. The Like variants compare
' string-valued parameters with LIKE and the rest with equality, all joined by AND. Failures other
' than a thread abort leave each query method as an ApplicationException that wraps the original,
' and the GetDataRow overloads also take a SqlTransaction so they can read inside one the caller
' holds.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaWarningTemp


#Region "Select Records from eaWarningTemp"

    '--------------------------------------------------------------------------------------
    ' GET METHODS
    '--------------------------------------------------------------------------------------
    ' GetDataTable
    ' GetDataTableSort
    ' GetDataSet
    ' GetDataSet(sort)
    ' GetDataSet(where) - collection of SqlParameters joined by AND
    ' GetDataSet(sort, where) - collection of SqlParameters joined by AND
    ' GetDataSetLike(where) - collection of SqlParameters joined by LIKE
    ' GetDataSetLike(sort, where) - collection of SqlParameters joined by LIKE
    ' GetDataSet(PK)
    ' GetDataSet(sort, PK)
    ' GetRecord(PK)
    ' GetRecord(where) - collection of SqlParameters joined by AND
    ' GetRecordLike(where) - collection of SqlParameters joined by LIKE
    ' GetDataRow
    ' GetDataRow(where) - collection of SqlParameters joined by AND
    ' GetDataRowLike(where) - collection of SqlParameters joined by LIKE
    ' GetDataRow(PK)
    '--------------------------------------------------------------------------------------

    Private Shared ReadOnly astrSortColumns As String() = {"WarningTempID", _
                                                           "WarningTempAssetNumber", _
                                                           "WarningTempInventoryID", _
                                                           "WarningTempLocationID", _
                                                           "WarningTempDate", _
                                                           "WarningTempMachine"}

    ' Rebuilds a sort clause from known column names and ASC/DESC only
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' Each comma-separated part must be one column name from astrSortColumns, optionally in
        ' square brackets, followed by at most one ASC or DESC; any other shape throws instead of
        ' being passed on. The returned clause is assembled only from text this function writes
        ' itself. Example: "warningtempdate desc, [WarningTempID]" becomes "[WarningTempDate]
        ' DESC, [WarningTempID]".
        Dim lstColumns As List(Of String) = New List(Of String)

        ' A null sort string is refused before Split is reached; an empty string also fails later,
        ' because its single part splits into zero words.
        If strOrderBy Is Nothing Then
            Throw New System.ApplicationException("Invalid sort order.")
        End If

        ' Splitting on commas keeps empty parts, so "WarningTempID," or ",WarningTempID" produces
        ' a blank part that fails the word-count check below.
        For Each strPart As String In strOrderBy.Split(","c)
            ' Spaces and tabs both separate words, and RemoveEmptyEntries makes a run of them
            ' count once, so "  WarningTempDate   DESC " yields exactly two words while
            ' "WarningTempDate DESC X" yields three and throws.
            Dim astrWords() As String = strPart.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            Dim strColumn As String = astrWords(0)
            ' One outer bracket pair is removed, and only when both ends are present;
            ' "[WarningTempID" keeps its bracket and so fails the lookup, and "[]" becomes empty
            ' and fails too.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' The match is case-insensitive, and strFound takes the list's own spelling, so the
            ' emitted name has canonical casing whatever the caller typed.
            Dim strFound As String = Array.Find(astrSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strFound Is Nothing Then
                Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' With no direction word the column is emitted bare and SQL Server's default ascending
            ' order applies; "asc" or "Desc" are normalised to upper case.
            Dim strDirection As String = String.Empty
            If astrWords.Length = 2 Then
                If String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " ASC"
                ElseIf String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strDirection = " DESC"
                Else
                    Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            End If

            ' Brackets are put back around the listed name, so every emitted column is one of the
            ' six known names in quoted form.
            lstColumns.Add("[" & strFound & "]" & strDirection)
        Next

        ' Parts keep the caller's order, so the first becomes the primary sort key and later ones
        ' only break ties.
        Return Join(lstColumns.ToArray, ", ")

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                        ByVal guidWarningTempID As System.Guid) As DataTable

        Dim strSQL As String
        Dim dataTbl As DataTable

        ' The six columns are named explicitly and in a fixed order, so the result's column layout
        ' is the same for every method here.
        Try
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID"

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers a uniqueidentifier parameter from the Guid; the key is
                ' bound, not spliced into the text, so the statement text is the same for every
                ' ID.
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    dataTbl = New DataTable("eaWarningTemp")
                    ' Fill opens scConnection itself when it is closed and closes it again
                    ' afterwards, but leaves an already open connection open; with no matching row
                    ' the table comes back empty yet still carries its six columns.
                    sdaAdapter.Fill(dataTbl)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than wrapped; this Catch must stay above
            ' the general Exception handler or it would never be reached.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a SQL error or a connection that cannot be opened,
            ' becomes an ApplicationException whose message carries the original text and whose
            ' InnerException keeps the original, for callers that need SqlException details.
            Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        ' dataTbl is always assigned by the time this line is reached, because every path that
        ' skips the assignment throws.
        Return dataTbl

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID SORT:
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal guidWarningTempID As System.Guid) As DataTable

        Dim strSQL As String
        Dim dataTbl As DataTable

        Try
            ' CheckOrderBy runs while the string is built, before any command exists, so a bad
            ' sort order throws before the database is contacted.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID" & _
                " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    dataTbl = New DataTable("eaWarningTemp")
                    sdaAdapter.Fill(dataTbl)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A rejected sort order also lands here, so its message arrives nested: the prefix is
            ' followed by the inner "Invalid sort order" text.
            Throw New System.ApplicationException("clseaWarningTemp.GetDataTable: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return dataTbl

    End Function

    'OPEN:eaWarningTemp
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim strSQL As String
        Dim recDataSet As DataSet

        Try
            ' With no WHERE clause every row of eaWarningTemp is read into memory in one call, in
            ' whatever order the server returns, since no ORDER BY is sent.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    ' Filling under the name "eaWarningTemp" makes the result reachable as
                    ' recDataSet.Tables("eaWarningTemp"), the only table in this new DataSet.
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp SORT:
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection) As DataSet

        Dim strSQL As String
        Dim recDataSet As DataSet

        Try
            ' Like GetDataSet(scConnection) this returns every row, but with a validated ORDER BY
            ' appended so the rows arrive in the requested order.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        ' strWhereArray collects one predicate per parameter, in the order the parameters were
        ' passed; they are joined with AND below.
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            ' Each parameter's name doubles as a column name: "@WarningTempMachine" yields
            ' "[WarningTempMachine] = @WarningTempMachine". A name that is not a column of
            ' eaWarningTemp is only rejected by SQL Server when the query runs, and a null array
            ' element fails on ParameterName; both surface through the handler below.
            For Each spParam In aspParams
                ' The leading "@" is required because the same name is used both as the bound
                ' parameter reference and, stripped, as the column.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes every "@" at either end of the name, not only the first, while the
                ' parameter reference after "=" keeps the full name.
                strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' An explicitly empty aspParams array produces no WHERE clause, so the method then
            ' returns every row, the same as GetDataSet(scConnection).
            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                ' AddRange attaches the caller's own SqlParameter objects to this command, so each
                ' name may appear only once per call, matching the one predicate built for it.
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL* SORT:
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Filters exactly like the ParamArray GetDataSet, then appends CheckOrderBy's clause
            ' after the WHERE, which is the order SQL requires.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            ' Example: parameters @WarningTempLocationID and @WarningTempMachine with strOrderBy
            ' "WarningTempDate DESC" give "... WHERE [WarningTempLocationID] =
            ' @WarningTempLocationID AND [WarningTempMachine] = @WarningTempMachine ORDER BY
            ' [WarningTempDate] DESC".
            strSQL = strSQL & strWhere & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen by the runtime type of Value. String values get LIKE, so
                ' any wildcard must already be in the value: "AB%" matches text starting with AB,
                ' while "AB" alone acts as an equality test. Guid, date, numeric, Nothing or
                ' DBNull values fall back to "=".
                If TypeOf spParam.Value Is String Then
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereArray.Count > 0 Then
                ' Mixed LIKE and equality predicates are still joined with AND, so every condition
                ' must hold; there is no OR form.
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL* SORT:
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Combines GetDataSetLike's filter with a CheckOrderBy clause; a bad sort order throws
            ' after the predicates are built but before the command exists.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: "@WarningTempAssetNumber" with the string "A1%" and
                ' "@WarningTempLocationID" with a non-string value give "[WarningTempAssetNumber]
                ' LIKE @WarningTempAssetNumber AND [WarningTempLocationID] =
                ' @WarningTempLocationID".
                If TypeOf spParam.Value Is String Then
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere & " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal guidWarningTempID As System.Guid) As DataSet

        Dim strSQL As String
        Dim recDataSet As DataSet

        Try
            ' Returns the key lookup wrapped in a DataSet instead of a bare DataTable; an ID with
            ' no match yields an empty eaWarningTemp table, not Nothing and not an exception.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID"

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID SORT:
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal guidWarningTempID As System.Guid) As DataSet

        Dim strSQL As String
        Dim recDataSet As DataSet

        Try
            ' The sort order only affects the result when several rows share the ID, but it is
            ' still validated, and a bad one throws even when no row would match.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID" & _
                " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataSet: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal guidWarningTempID As System.Guid) As DataSet

        Dim strSQL As String
        Dim recDataSet As DataSet

        Try
            ' Same query, parameter and result shape as GetDataSet(scConnection,
            ' guidWarningTempID); only the label in a failure message differs.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID"

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Same equality-only filter as the ParamArray GetDataSet. The result is not limited to
            ' one row, so a caller wanting a single record must check
            ' Tables("eaWarningTemp").Rows.Count.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                         ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataSet As DataSet
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Uses GetDataSetLike's LIKE-for-strings filter under the GetRecord label; every
            ' matching row is returned, and a pattern such as "%" on a string column can match
            ' many.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    recDataSet = New DataSet
                    sdaAdapter.Fill(recDataSet, "eaWarningTemp")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetRecord: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataSet

    End Function

    'OPEN:eaWarningTemp
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As DataRow

        Dim strSQL As String
        ' recDataRow starts as Nothing so that an empty result is returned as Nothing rather than
        ' raising; callers must test for it before reading columns.
        Dim recDataRow As DataRow = Nothing

        Try
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            ' The transaction is handed to the command because SqlClient will not execute a
            ' command on a connection with a pending local transaction unless the command carries
            ' that transaction; Nothing is accepted when none is open.
            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    Using dataTbl As DataTable = New DataTable("eaWarningTemp")
                        sdaAdapter.Fill(dataTbl)
                        If dataTbl.Rows.Count > 0 Then
                            ' Only the first row is kept. With no WHERE and no ORDER BY the server
                            ' decides which row comes first, so this overload yields some row of
                            ' the table, not a particular one.
                            recDataRow = dataTbl.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataRow

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataRow As DataRow = Nothing
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Builds the same AND-joined equality filter as GetRecord, runs it inside
            ' stTransaction and keeps only the first matching row.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    Using dataTbl As DataTable = New DataTable("eaWarningTemp")
                        sdaAdapter.Fill(dataTbl)
                        If dataTbl.Rows.Count > 0 Then
                            ' When several rows match, which one comes first is not fixed, since
                            ' no ORDER BY is added; pass enough parameters, such as
                            ' @WarningTempID, to pin down a single row.
                            recDataRow = dataTbl.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataRow

    End Function

    'OPEN:eaWarningTemp FILTER:*ALL*
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim strWhere As String
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim recDataRow As DataRow = Nothing
        Dim strWhereArray As List(Of String) = New List(Of String)

        Try
            ' Row lookup with the LIKE variant: a pattern such as "A%" may match many rows, only
            ' the first one returned is kept, and Nothing comes back when none match.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereArray.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhereArray.Count > 0 Then
                strWhere = " WHERE " & Join(strWhereArray.ToArray, " AND ")
            Else
                strWhere = String.Empty
            End If

            strSQL = strSQL & strWhere

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.AddRange(aspParams)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    Using dataTbl As DataTable = New DataTable("eaWarningTemp")
                        sdaAdapter.Fill(dataTbl)
                        If dataTbl.Rows.Count > 0 Then
                            recDataRow = dataTbl.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        Return recDataRow

    End Function

    'OPEN:eaWarningTemp FILTER:WarningTempID
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal guidWarningTempID As System.Guid) As DataRow

        Dim strSQL As String
        Dim recDataRow As DataRow = Nothing

        Try
            ' Key lookup run inside the caller's transaction, so it sees rows that transaction has
            ' written but not yet committed; an unknown ID returns Nothing.
            strSQL = "SELECT [WarningTempID], " & _
                "[WarningTempAssetNumber], " & _
                "[WarningTempInventoryID], " & _
                "[WarningTempLocationID], " & _
                "[WarningTempDate], " & _
                "[WarningTempMachine]" & _
                " FROM [eaWarningTemp]" & _
                " WHERE [WarningTempID] = @WarningTempID"

            Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                scCmd.Parameters.AddWithValue("@WarningTempID", guidWarningTempID)
                Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scCmd)
                    Using dataTbl As DataTable = New DataTable("eaWarningTemp")
                        sdaAdapter.Fill(dataTbl)
                        If dataTbl.Rows.Count > 0 Then
                            recDataRow = dataTbl.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try

        ' A returned row still belongs to the DataTable it was filled into, so it keeps that
        ' table's six columns and can be read by name.
        Return recDataRow

    End Function

#End Region

End Class
