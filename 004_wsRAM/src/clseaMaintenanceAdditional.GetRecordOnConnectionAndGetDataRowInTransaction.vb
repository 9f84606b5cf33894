' Reads rows of the eaMaintenanceAdditional table through SqlClient and returns them as a DataSet,
' a DataTable or a single DataRow. Each reader builds a SELECT of the same eight columns. It may
' add a WHERE clause, either one match on MaintenanceAdditionalID or one term per SqlParameter
' joined with AND. The Sort variants then add an ORDER BY, which FormatOrderByColumns builds by
' checking caller text against astrSortColumns. Readers that take a SqlTransaction attach it to
' their command, so they can run on a connection with a pending transaction. Every reader wraps
' failures other than ThreadAbortException in an ApplicationException that keeps the original as
' InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceAdditional

    ''' <summary>
    ''' Allow-list for ORDER BY. These are the only column names FormatOrderByColumns accepts, and
    ''' each is written back with the spelling stored here, so caller text is never pasted into the
    ''' query as a column name. The list names the same eight columns that every SELECT in this
    ''' class returns. A new sortable column must be added here as well as to the queries.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = {"MaintenanceAdditionalID", "AdditionalDateTime", "MaintenanceDateTime", "AssetID", "AdditionalNote", "AdditionalGroupID", "AdditionalAction", "AdditionalAssignTo"}

    ''' <summary>
    ''' Turns a caller's sort text into an ORDER BY body. It splits on commas, then splits each term
    ''' into a column and an optional direction. It matches the column against astrSortColumns and
    ''' rebuilds the term from the list's own spelling. Any term it cannot match makes it throw
    ''' ArgumentException instead of passing text through. Callers in this class call it inside
    ''' their Try blocks, so the caller receives that ArgumentException wrapped in an
    ''' ApplicationException.
    ''' </summary>
    Private Shared Function FormatOrderByColumns(ByVal strOrderBy As String) As String

        Dim lstTerms As New List(Of String)

        ' Nothing, an empty string and whitespace are all rejected here. A Sort method therefore
        ' cannot be used to get unsorted results.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Throw New ArgumentException("Sort order is empty.")

        ' Terms are comma separated. A trailing or doubled comma yields an empty term, and that
        ' term fails the part-count check below. For example "AssetID," throws.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splits on spaces and tabs and drops empty entries, so "AssetID    DESC" and
            ' "AssetID<tab>DESC" both give exactly two parts.
            Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Each term must be a column with at most one direction word. "AssetID DESC NULLS" has
            ' three parts and throws, and an empty term has zero parts and throws.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)

            Dim strColumn As String = astrParts(0)
            ' Strips one pair of surrounding brackets so "[AssetID]" is accepted as well as
            ' "AssetID". The length test leaves "[]" as it is, and that then fails the lookup.
            ' Only one pair is removed, so "[[AssetID]]" becomes "[AssetID]" and is rejected.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then strColumn = strColumn.Substring(1, strColumn.Length - 2)

            ' Case-insensitive ordinal lookup, so "assetid" and "ASSETID" both find index 3.
            Dim intIndex As Integer = Array.FindIndex(astrSortColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The message shows the term as the caller typed it, brackets included, not the
            ' stripped name.
            If intIndex < 0 Then Throw New ArgumentException("Invalid sort column: " & astrParts(0))

            ' The bracketed name comes from the allow-list, not from the input, so "assetid" comes
            ' out as "[AssetID]".
            Dim strFormatted As String = "[" & astrSortColumns(intIndex) & "]"
            ' Without a direction word the term stays bare, which SQL Server sorts ascending.
            If astrParts.Length = 2 Then
                ' Only ASC and DESC in any casing are accepted. "desc" is normalised to "DESC";
                ' any other word throws.
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strFormatted = strFormatted & " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                End If
            End If
            lstTerms.Add(strFormatted)
        Next

        ' Worked example: "assetid desc, [AdditionalNote]" splits into "assetid desc" and "
        ' [AdditionalNote]". The first matches index 3 and gains " DESC". The second is trimmed
        ' and unbracketed, then matches index 4. The result is "[AssetID] DESC, [AdditionalNote]".
        Return String.Join(", ", lstTerms)
    End Function

    ''' <summary>
    ''' Returns a DataSet holding one table named eaMaintenanceAdditional. Rows are filtered by the
    ''' given parameters: string values use LIKE and other values use equality. Each parameter name
    ''' without its "@" is used as the column name. The name is not checked against astrSortColumns,
    ''' so it must match a real column of the table or the server rejects the query. No transaction
    ''' is attached, so the connection must not have a pending local transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' One WHERE term per parameter, built in the order the caller passed them.
            For Each spParam As SqlParameter In aspParams
                ' The "@" prefix is required because the same name serves as both the column, once
                ' stripped, and the placeholder. This exception is raised inside the Try, so the
                ' caller receives it wrapped in a second ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf (spParam.Value) Is String Then
                    ' Trim removes "@" from both ends of the name. Example: @AdditionalNote with
                    ' value "pump%" gives "[AdditionalNote] LIKE @AdditionalNote". Any % or _
                    ' wildcards are the caller's to supply, and a value without them behaves like
                    ' an exact match.
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Example: @AssetID holding a Guid gives "[AssetID] = @AssetID".
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters no WHERE is added and the whole table is returned.
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                ' The caller's own SqlParameter objects are attached to this command, so the
                ' placeholders in the WHERE text bind to their values.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataSetLike = New DataSet
                    ' SqlDataAdapter.Fill opens a closed connection and closes it again
                    ' afterwards, but leaves an already open connection open. The named table lets
                    ' callers read the result as Tables("eaMaintenanceAdditional").
                    adpSQL.Fill(GetDataSetLike, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' All other errors, including the parameter-name check above, are wrapped with the
            ' table name, and the original is kept as InnerException.
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same filtering as GetDataSetLike: LIKE for string values and equality otherwise. The rows
    ''' are then ordered by strOrderBy after the optional WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf (spParam.Value) Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended only after the filter
            ' terms. Invalid sort text throws here, before any command is created.
            strQuery = strQuery & " ORDER BY " & FormatOrderByColumns(strOrderBy)

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataSetLikeSort = New DataSet
                    adpSQL.Fill(GetDataSetLikeSort, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a DataSet whose eaMaintenanceAdditional table holds the rows whose
    ''' MaintenanceAdditionalID equals the given Guid. If nothing matches, the table is empty but
    ''' its columns are still present.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid) As DataSet

        Dim strQuery As String

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional] " & _
                        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                ' AddWithValue infers the SQL type from the Guid, so the value is sent as a
                ' uniqueidentifier.
                cmdSelect.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataSet = New DataSet
                    adpSQL.Fill(GetDataSet, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same ID filter as GetDataSet, with an ORDER BY applied to the matching rows.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid) As DataSet

        Dim strQuery As String

        Try
            ' FormatOrderByColumns runs while the query string is being built. A bad sort string
            ' therefore fails before the command or the connection is touched.
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional] " & _
                        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID " & _
                        "ORDER BY " & FormatOrderByColumns(strOrderBy)

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataSetSort = New DataSet
                    adpSQL.Fill(GetDataSetSort, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same query and result shape as the Guid overload of GetDataSet. Only the method name in the
    ''' error text differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid) As DataSet

        Dim strQuery As String

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional] " & _
                        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetRecord = New DataSet
                    adpSQL.Fill(GetRecord, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match counterpart of GetRecordLike. Every parameter, strings included, is compared
    ''' with "=". This matters for text containing % or _, because those characters are matched
    ''' literally here but act as wildcards in GetRecordLike.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Builds one "[column] = @column" term per parameter. With no parameters the whole
            ' table is returned.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetRecord = New DataSet
                    adpSQL.Fill(GetRecord, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same WHERE-building rule as GetDataSetLike: LIKE for string values and equality for
    ''' everything else. It returns a DataSet with one eaMaintenanceAdditional table.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf (spParam.Value) Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetRecordLike = New DataSet
                    adpSQL.Fill(GetRecordLike, "eaMaintenanceAdditional")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered table, or Nothing if the table is empty. There is no
    ''' ORDER BY, so "first" is whatever order the server returns rows in.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        Dim strQuery As String

        ' Stays Nothing when no row comes back, so callers must test for Nothing before reading
        ' columns.
        GetDataRow = Nothing

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Passing the transaction is required when the connection has a pending local
            ' transaction. SqlCommand refuses to run on such a connection without it.
            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    Using dtbData As New DataTable("eaMaintenanceAdditional")
                        ' The whole result is loaded, even though only the first row is used.
                        adpSQL.Fill(dtbData)
                        If (dtbData.Rows.Count > 0) Then GetDataRow = dtbData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every given parameter, or Nothing when no row
    ''' matches. Strings are compared with "=", not LIKE. The command joins the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim strQuery As String
        Dim lstParams As List(Of String)

        GetDataRow = Nothing

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Each parameter name without "@" becomes an equality term. With no parameters the
            ' first row of the whole table is returned.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    Using dtbData As New DataTable("eaMaintenanceAdditional")
                        adpSQL.Fill(dtbData)
                        ' If several rows match, only the first is returned, in server order,
                        ' because no ORDER BY is applied.
                        If (dtbData.Rows.Count > 0) Then GetDataRow = dtbData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Like the parameter overload of GetDataRow, but string values are matched with LIKE. A
    ''' pattern such as "pump%" returns just one of possibly many matching rows, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim strQuery As String
        Dim lstParams As List(Of String)

        GetDataRowLike = Nothing

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Same WHERE-building rule as GetDataSetLike: "@" is required, String values use LIKE,
            ' and everything else uses "=".
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf (spParam.Value) Is String Then
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    Using dtbData As New DataTable("eaMaintenanceAdditional")
                        adpSQL.Fill(dtbData)
                        ' Only the first matching row is kept. The order is whatever the server
                        ' returns, because there is no ORDER BY.
                        If (dtbData.Rows.Count > 0) Then GetDataRowLike = dtbData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up one row by MaintenanceAdditionalID inside the caller's transaction. Returns Nothing
    ''' when the ID is not found.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As System.Guid) As DataRow

        Dim strQuery As String

        GetDataRow = Nothing

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional] " & _
                        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                ' The Guid is bound as a parameter, not written into the SQL text.
                cmdSelect.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    Using dtbData As New DataTable("eaMaintenanceAdditional")
                        adpSQL.Fill(dtbData)
                        If (dtbData.Rows.Count > 0) Then GetDataRow = dtbData.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of the table, with no filter or order, in a DataTable named
    ''' eaMaintenanceAdditional. The command runs within the given transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim strQuery As String

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    ' The table is created before Fill, so when the query returns no rows the
                    ' caller still gets an empty table with the columns filled in, not Nothing.
                    GetDataTable = New DataTable("eaMaintenanceAdditional")
                    adpSQL.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row ordered by strOrderBy, read within the given transaction. Sort text is
    ''' checked by FormatOrderByColumns before the command is built.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim strQuery As String

        Try
            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                            "[AdditionalDateTime], " & _
                            "[MaintenanceDateTime], " & _
                            "[AssetID], " & _
                            "[AdditionalNote], " & _
                            "[AdditionalGroupID], " & _
                            "[AdditionalAction], " & _
                            "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional] " & _
                        "ORDER BY " & FormatOrderByColumns(strOrderBy)

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataTableSort = New DataTable("eaMaintenanceAdditional")
                    adpSQL.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows whose columns equal every given parameter, read within the caller's
    ''' transaction. String values use "=", so % and _ are matched literally. With no parameters the
    ''' whole table is returned.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Rejects any parameter name without "@", then adds one "[column] = @name" term per
            ' parameter.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataTable = New DataTable("eaMaintenanceAdditional")
                    adpSQL.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines exact-match filtering with sorting, inside the caller's transaction. WHERE terms
    ''' are built first, and then the ORDER BY from strOrderBy is appended.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim strQuery As String
        Dim lstParams As List(Of String)

        Try
            lstParams = New List(Of String)

            strQuery = "SELECT [MaintenanceAdditionalID], " & _
                                "[AdditionalDateTime], " & _
                                "[MaintenanceDateTime], " & _
                                "[AssetID], " & _
                                "[AdditionalNote], " & _
                                "[AdditionalGroupID], " & _
                                "[AdditionalAction], " & _
                                "[AdditionalAssignTo] " & _
                        "FROM [eaMaintenanceAdditional]"

            ' Every parameter becomes an equality term, even for string values, just as in the
            ' unsorted GetDataTable overload.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    lstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If (lstParams.Count > 0) Then
                strQuery = strQuery & " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Appended after the WHERE clause. An invalid sort string throws ArgumentException
            ' here, and the Catch below wraps it before any query is sent.
            strQuery = strQuery & " ORDER BY " & FormatOrderByColumns(strOrderBy)

            Using cmdSelect As New SqlCommand(strQuery, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpSQL As New SqlDataAdapter(cmdSelect)
                    GetDataTableSort = New DataTable("eaMaintenanceAdditional")
                    adpSQL.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            ' Errors, including a rejected sort string or parameter name, reach the caller as an
            ' ApplicationException whose InnerException holds the original.
            Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

End Class
