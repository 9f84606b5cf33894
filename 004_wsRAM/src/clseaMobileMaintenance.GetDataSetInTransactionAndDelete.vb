' Reads and deletes rows of the [eaMobileMaintenance] table through ADO.NET. Every read method
' builds a SELECT over the same twenty columns, runs it on the caller's connection and
' transaction, and fills a DataSet or DataTable whose table is named eaMobileMaintenance. Rows are
' chosen in one of two ways: by a single MobileMaintenanceID, or by caller-supplied SqlParameters
' whose names also serve as column names, joined with AND as equality tests (or as LIKE tests for
' string values in the Like variants). Methods that take a sort string pass it through
' ValidatedOrderBy, which rebuilds it from a fixed column list before it is appended to the SQL.
' Every data-access method rethrows ThreadAbortException unchanged and wraps any other error in an
' ApplicationException that keeps the original as its inner exception.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMobileMaintenance

    ''' <summary>
    ''' Turns a caller's sort text into an ORDER BY list that contains only known column names and
    ''' the keywords ASC or DESC. The output is assembled from the whitelist's own spelling, so the
    ''' caller's text never reaches the SQL verbatim. Any unrecognised item throws
    ''' ApplicationException instead of being dropped. Every Sort method calls this while building
    ''' its SQL inside its Try block, so these exceptions come back to the caller wrapped a second
    ''' time.
    ''' </summary>
    Private Shared Function ValidatedOrderBy(ByVal strOrderBy As String) As String

        ' Whitelist of sortable columns, matching the twenty columns every SELECT in this class
        ' returns. A column added to the SELECT lists can be sorted on only after it is added here
        ' too.
        Dim astrColumns() As String = {"MobileMaintenanceID", "MobileMaintenanceAssetNo", "MobileMaintenanceNotes", "MobileMaintenanceCompletionDate", "ConditionID", "ContactID", "CustomerID", "MaintenanceNumber", "MaintenanceMachine", "MaintenanceFilterType", "MaintenanceAirHumidity", "MaintenanceDirtyWetWgt", "MaintenanceDirtyDriedWgt", "MaintenanceDirtyDriedBackPressure", "MaintenanceDirtyDriedHumidity", "MaintenanceCleanDriedWgt", "MaintenanceCleanDriedBackPressure", "MaintenanceCleanDriedHumidity", "MaintenanceStartHours", "MaintenanceEndHours"}
        Dim aParts As New List(Of String)

        ' A null sort expression is rejected outright. An empty string gets past this check but
        ' then fails the token count test below, because splitting it yields a single empty item.
        If strOrderBy Is Nothing Then
            Throw New ApplicationException("Sort expression missing.")
        End If

        ' Each comma-separated item is one sort key. Keys are emitted in the order they appear,
        ' which is their precedence in the ORDER BY.
        For Each strItem As String In strOrderBy.Split(","c)

            ' Splits on both spaces and tabs and drops empty entries, so "Col   DESC" and
            ' "Col<tab>DESC" both give exactly two tokens.
            Dim astrTokens() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero tokens come from an empty item, as in "A,,B", a trailing comma, or an empty
            ' input. More than two tokens come from extra words, as in "A DESC X". All of these
            ' reject the whole expression, not just the one item.
            If astrTokens.Length < 1 OrElse astrTokens.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrTokens(0)
            ' Strips one pair of square brackets so that "[CustomerID]" is matched like
            ' "CustomerID". The length test leaves "[]" alone, and that text then fails the
            ' whitelist lookup.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' Matching ignores case, and strMatch holds the whitelist's spelling. For example,
            ' "maintenancenumber" becomes "MaintenanceNumber" in the output.
            Dim strMatch As String = Array.Find(astrColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                ' The message quotes the token as the caller wrote it, brackets included, not the
                ' stripped form.
                Throw New ApplicationException("Invalid sort column: " & astrTokens(0))
            End If

            ' With no direction token the clause carries no keyword, so SQL Server applies its
            ' default ascending order.
            Dim strDirection As String = ""
            If astrTokens.Length = 2 Then
                If String.Equals(astrTokens(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrTokens(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    ' Both ASC and DESC are accepted in any case and written back in upper case,
                    ' so "desc" becomes " DESC".
                    strDirection = " " & astrTokens(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrTokens(1))
                End If
            End If

            ' The column is always re-bracketed, whether or not the caller used brackets.
            aParts.Add("[" & strMatch & "]" & strDirection)

        Next

        ' Worked example: " [maintenancenumber] desc ,CustomerID" splits into two items and yields
        ' "[MaintenanceNumber] DESC, [CustomerID]".
        Return String.Join(", ", aParts.ToArray())

    End Function

    #Region "Methods"

    #Region "GetDataTableSort"

    #Region "GetDataTableSort - by Primary Key"

    ''' <summary>
    ''' Returns a standalone DataTable rather than a DataSet, holding the rows whose
    ''' MobileMaintenanceID equals the given value, ordered by the validated sort text. The command
    ''' runs on the caller's connection and inside stTransaction, so that connection must belong to
    ''' that transaction.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngMobileMaintenanceID As Int64) As DataTable

        Try
            ' ValidatedOrderBy runs while this string is built. A bad sort expression therefore
            ' throws before any command is created, and the catch below wraps it like a database
            ' error.
            Dim strSQL As String = "SELECT " & _
                                        "[MobileMaintenanceID], " & _
                                        "[MobileMaintenanceAssetNo], " & _
                                        "[MobileMaintenanceNotes], " & _
                                        "[MobileMaintenanceCompletionDate], " & _
                                        "[ConditionID], " & _
                                        "[ContactID], " & _
                                        "[CustomerID], " & _
                                        "[MaintenanceNumber], " & _
                                        "[MaintenanceMachine], " & _
                                        "[MaintenanceFilterType], " & _
                                        "[MaintenanceAirHumidity], " & _
                                        "[MaintenanceDirtyWetWgt], " & _
                                        "[MaintenanceDirtyDriedWgt], " & _
                                        "[MaintenanceDirtyDriedBackPressure], " & _
                                        "[MaintenanceDirtyDriedHumidity], " & _
                                        "[MaintenanceCleanDriedWgt], " & _
                                        "[MaintenanceCleanDriedBackPressure], " & _
                                        "[MaintenanceCleanDriedHumidity], " & _
                                        "[MaintenanceStartHours], " & _
                                        "[MaintenanceEndHours] " & _
                                    "FROM [eaMobileMaintenance] " & _
                                    "WHERE [MobileMaintenanceID] = @MobileMaintenanceID " & _
                                    "ORDER BY " & ValidatedOrderBy(strOrderBy)

            ' Passing stTransaction enlists the query in the caller's transaction, so it sees that
            ' transaction's uncommitted changes. The Using block disposes the command even when
            ' Fill throws.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' AddWithValue infers the parameter type from the Int64 argument, which maps to
                ' SQL bigint.
                scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' The function name acts as the return variable. The table is named
                    ' eaMobileMaintenance, so it has the same name as the table the DataSet
                    ' methods fill.
                    GetDataTableSort = New DataTable("eaMobileMaintenance")
                    ' Fill adds one row per matching record. When no record matches, the table
                    ' keeps its columns and has no rows.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as is, so it is not wrapped by the general catch
            ' below.
            Throw
        Catch ex As Exception
            ' Other failures are wrapped with a method and table prefix, and the original
            ' exception is kept as InnerException for diagnosis.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #End Region

    #Region "GetDataSet"

    #Region "GetDataSet - no parameters"

    ''' <summary>
    ''' Returns every row of the table, unfiltered and in no guaranteed order, in a new DataSet
    ''' under the table name eaMobileMaintenance.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            Dim strSQL As String = "SELECT " & _
                                        "[MobileMaintenanceID], " & _
                                        "[MobileMaintenanceAssetNo], " & _
                                        "[MobileMaintenanceNotes], " & _
                                        "[MobileMaintenanceCompletionDate], " & _
                                        "[ConditionID], " & _
                                        "[ContactID], " & _
                                        "[CustomerID], " & _
                                        "[MaintenanceNumber], " & _
                                        "[MaintenanceMachine], " & _
                                        "[MaintenanceFilterType], " & _
                                        "[MaintenanceAirHumidity], " & _
                                        "[MaintenanceDirtyWetWgt], " & _
                                        "[MaintenanceDirtyDriedWgt], " & _
                                        "[MaintenanceDirtyDriedBackPressure], " & _
                                        "[MaintenanceDirtyDriedHumidity], " & _
                                        "[MaintenanceCleanDriedWgt], " & _
                                        "[MaintenanceCleanDriedBackPressure], " & _
                                        "[MaintenanceCleanDriedHumidity], " & _
                                        "[MaintenanceStartHours], " & _
                                        "[MaintenanceEndHours] " & _
                                    "FROM [eaMobileMaintenance]"

            ' The command uses the caller's connection and transaction. If that connection has a
            ' pending local transaction, stTransaction must be that transaction or SqlClient
            ' rejects the command.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    ' The table name given to Fill is the key callers use to reach the rows, as in
                    ' ds.Tables("eaMobileMaintenance").
                    sdaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetDataSetSort - no parameters"

    ''' <summary>
    ''' Same unfiltered query as the parameterless GetDataSet, with the validated ORDER BY appended
    ''' so that row order is fixed.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            Dim strSQL As String = "SELECT " & _
                                        "[MobileMaintenanceID], " & _
                                        "[MobileMaintenanceAssetNo], " & _
                                        "[MobileMaintenanceNotes], " & _
                                        "[MobileMaintenanceCompletionDate], " & _
                                        "[ConditionID], " & _
                                        "[ContactID], " & _
                                        "[CustomerID], " & _
                                        "[MaintenanceNumber], " & _
                                        "[MaintenanceMachine], " & _
                                        "[MaintenanceFilterType], " & _
                                        "[MaintenanceAirHumidity], " & _
                                        "[MaintenanceDirtyWetWgt], " & _
                                        "[MaintenanceDirtyDriedWgt], " & _
                                        "[MaintenanceDirtyDriedBackPressure], " & _
                                        "[MaintenanceDirtyDriedHumidity], " & _
                                        "[MaintenanceCleanDriedWgt], " & _
                                        "[MaintenanceCleanDriedBackPressure], " & _
                                        "[MaintenanceCleanDriedHumidity], " & _
                                        "[MaintenanceStartHours], " & _
                                        "[MaintenanceEndHours] " & _
                                    "FROM [eaMobileMaintenance] " & _
                                    "ORDER BY " & ValidatedOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    ' An invalid sort expression never reaches this line, because ValidatedOrderBy
                    ' has already thrown while the SQL string was built.
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetDataSet - exact match"

    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            ' A StringBuilder is used because the WHERE clause is added only after the parameter
            ' list has been scanned.
            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            ' Every parameter must be named after a table column, because its name is reused as
            ' the column name in the condition.
            For Each spParameter In aspParams

                ' A name without a leading "@" is rejected before any SQL runs, so the generated
                ' text never refers to a parameter the command cannot bind.
                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Trim removes every "@" at either end of the name. For example, "@CustomerID"
                ' yields "[CustomerID] = @CustomerID". The column name is not checked against the
                ' whitelist, so a name that is not a column makes SQL Server reject the query, and
                ' that error comes back wrapped in an ApplicationException.
                aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)

            Next

            ' With no conditions the WHERE keyword is left out entirely, because an empty WHERE
            ' clause would be invalid SQL.
            If aComponents.Count > 0 Then
                ' Example: parameters @CustomerID and @ContactID give " WHERE [CustomerID] =
                ' @CustomerID AND [ContactID] = @ContactID".
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                ' The caller's own SqlParameter objects are attached to this command. Their names
                ' must match the placeholders written above, which holds because the text was
                ' built from those same names.
                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    ' Fill returns the matching rows under the table name eaMobileMaintenance.
                    ' When nothing matches, the table exists but has no rows.
                    sdaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetDataSetSort - exact match"

    ''' <summary>
    ''' Combines the exact-match filter with a validated sort. The ORDER BY follows the optional
    ''' WHERE, as SQL clause order requires.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            ' Condition building is the same as in the exact-match GetDataSet: one "[name] =
            ' @name" per parameter, and a missing "@" is rejected.
            For Each spParameter In aspParams

                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)

            Next

            ' As in the other search methods, the WHERE is written only when at least one
            ' parameter was given.
            If aComponents.Count > 0 Then
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            ' The sort is appended after the WHERE, or directly after FROM when there are no
            ' parameters. Example: no parameters and "ContactID desc" give "... FROM
            ' [eaMobileMaintenance] ORDER BY [ContactID] DESC".
            sbSQL.Append(" ORDER BY " & ValidatedOrderBy(strOrderBy))

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                ' Parameters are bound only after the full SQL text, ORDER BY included, has been
                ' assembled and validated.
                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetDataSetLike - like match"

    ''' <summary>
    ''' Pattern search: parameters holding a String value are compared with LIKE, and all other
    ''' values with "=". All conditions are joined with AND. Wildcards such as % must be inside the
    ''' value itself; none are added here.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            For Each spParameter In aspParams

                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on the column. Example:
                ' @MobileMaintenanceAssetNo with value "AB%" gives "[MobileMaintenanceAssetNo]
                ' LIKE @MobileMaintenanceAssetNo", while @CustomerID with Int64 value 5 gives
                ' "[CustomerID] = @CustomerID". A string value without wildcards behaves like an
                ' exact match under LIKE.
                If TypeOf spParameter.Value Is String Then
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If

            Next

            ' No parameters means no WHERE clause, so the whole table is returned.
            If aComponents.Count > 0 Then
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                ' The values, including any wildcards, travel as parameters. Only the column and
                ' parameter names are written into the SQL text.
                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetDataSetLikeSort - like match"

    ''' <summary>
    ''' Pattern search as in GetDataSetLike, plus a validated ORDER BY placed after the WHERE.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            For Each spParameter In aspParams

                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Same rule as GetDataSetLike: String values use LIKE and any other value type
                ' uses "=".
                If TypeOf spParameter.Value Is String Then
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If

            Next

            If aComponents.Count > 0 Then
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            ' Sorting is validated only after all parameter names have passed the "@" check, so a
            ' bad parameter name is reported before a bad sort expression.
            sbSQL.Append(" ORDER BY " & ValidatedOrderBy(strOrderBy))

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                ' The same parameter objects that supplied the names are bound here, which keeps
                ' the placeholders and the bound parameters in step.
                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #End Region

    #Region "GetDataSet - by Primary Key"

    ''' <summary>
    ''' Returns the rows whose MobileMaintenanceID equals the given value, in a DataSet, with no
    ''' ORDER BY. A value that matches nothing yields an empty table rather than an error.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngMobileMaintenanceID As Int64) As DataSet

        Try
            Dim strSQL As String = "SELECT " & _
                                        "[MobileMaintenanceID], " & _
                                        "[MobileMaintenanceAssetNo], " & _
                                        "[MobileMaintenanceNotes], " & _
                                        "[MobileMaintenanceCompletionDate], " & _
                                        "[ConditionID], " & _
                                        "[ContactID], " & _
                                        "[CustomerID], " & _
                                        "[MaintenanceNumber], " & _
                                        "[MaintenanceMachine], " & _
                                        "[MaintenanceFilterType], " & _
                                        "[MaintenanceAirHumidity], " & _
                                        "[MaintenanceDirtyWetWgt], " & _
                                        "[MaintenanceDirtyDriedWgt], " & _
                                        "[MaintenanceDirtyDriedBackPressure], " & _
                                        "[MaintenanceDirtyDriedHumidity], " & _
                                        "[MaintenanceCleanDriedWgt], " & _
                                        "[MaintenanceCleanDriedBackPressure], " & _
                                        "[MaintenanceCleanDriedHumidity], " & _
                                        "[MaintenanceStartHours], " & _
                                        "[MaintenanceEndHours] " & _
                                    "FROM [eaMobileMaintenance] " & _
                                    "WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' The Int64 argument is sent as a bigint parameter.
                scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetDataSet: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetRecord"

    #Region "GetRecord - Primary key"

    ''' <summary>
    ''' Builds the same query as the primary-key GetDataSet and returns the result the same way. It
    ''' differs only in the method name used in the error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngMobileMaintenanceID As Int64) As DataSet

        Try

            Dim strSQL As String = "SELECT " & _
                                        "[MobileMaintenanceID], " & _
                                        "[MobileMaintenanceAssetNo], " & _
                                        "[MobileMaintenanceNotes], " & _
                                        "[MobileMaintenanceCompletionDate], " & _
                                        "[ConditionID], " & _
                                        "[ContactID], " & _
                                        "[CustomerID], " & _
                                        "[MaintenanceNumber], " & _
                                        "[MaintenanceMachine], " & _
                                        "[MaintenanceFilterType], " & _
                                        "[MaintenanceAirHumidity], " & _
                                        "[MaintenanceDirtyWetWgt], " & _
                                        "[MaintenanceDirtyDriedWgt], " & _
                                        "[MaintenanceDirtyDriedBackPressure], " & _
                                        "[MaintenanceDirtyDriedHumidity], " & _
                                        "[MaintenanceCleanDriedWgt], " & _
                                        "[MaintenanceCleanDriedBackPressure], " & _
                                        "[MaintenanceCleanDriedHumidity], " & _
                                        "[MaintenanceStartHours], " & _
                                        "[MaintenanceEndHours] " & _
                                    "FROM [eaMobileMaintenance] " & _
                                    "WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' The ID is bound as a parameter rather than written into the SQL text.
                scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    ' Callers read the result from the eaMobileMaintenance table of the returned
                    ' DataSet. Zero rows mean no record had that ID.
                    sdaAdapter.Fill(GetRecord, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetRecord - exact match"

    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            For Each spParameter In aspParams

                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' The parameter name, with "@" trimmed from both ends, becomes the bracketed
                ' column name. For example, "@MaintenanceNumber" yields "[MaintenanceNumber] =
                ' @MaintenanceNumber".
                aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)

            Next

            If aComponents.Count > 0 Then
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                ' The caller's parameter objects become this command's parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #Region "GetRecordLike - like match"

    ''' <summary>
    ''' Pattern search equivalent to GetDataSetLike: String values match with LIKE and all others
    ''' with "=". No sort is applied, and the result is a DataSet named eaMobileMaintenance.
    ''' </summary>
    Friend Shared Overloads Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim sbSQL As New System.Text.StringBuilder
            Dim aComponents As List(Of String) = New List(Of String)
            Dim spParameter As SqlParameter

            sbSQL.Append("SELECT ")
            sbSQL.Append("[MobileMaintenanceID], ")
            sbSQL.Append("[MobileMaintenanceAssetNo], ")
            sbSQL.Append("[MobileMaintenanceNotes], ")
            sbSQL.Append("[MobileMaintenanceCompletionDate], ")
            sbSQL.Append("[ConditionID], ")
            sbSQL.Append("[ContactID], ")
            sbSQL.Append("[CustomerID], ")
            sbSQL.Append("[MaintenanceNumber], ")
            sbSQL.Append("[MaintenanceMachine], ")
            sbSQL.Append("[MaintenanceFilterType], ")
            sbSQL.Append("[MaintenanceAirHumidity], ")
            sbSQL.Append("[MaintenanceDirtyWetWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedWgt], ")
            sbSQL.Append("[MaintenanceDirtyDriedBackPressure], ")
            sbSQL.Append("[MaintenanceDirtyDriedHumidity], ")
            sbSQL.Append("[MaintenanceCleanDriedWgt], ")
            sbSQL.Append("[MaintenanceCleanDriedBackPressure], ")
            sbSQL.Append("[MaintenanceCleanDriedHumidity], ")
            sbSQL.Append("[MaintenanceStartHours], ")
            sbSQL.Append("[MaintenanceEndHours] ")
            sbSQL.Append("FROM [eaMobileMaintenance]")

            For Each spParameter In aspParams

                If spParameter.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If

                ' Only the .NET type of Value decides between LIKE and "=". A number passed as
                ' text, such as "5", would therefore be compared with LIKE.
                If TypeOf spParameter.Value Is String Then
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    aComponents.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If

            Next

            If aComponents.Count > 0 Then
                sbSQL.Append(" WHERE " & String.Join(" AND ", aComponents.ToArray()))
            End If

            Using scCommand As New SqlClient.SqlCommand(sbSQL.ToString(), scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' execute the command 
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "eaMobileMaintenance")
                End Using

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Function

    #End Region

    #End Region

    #Region "Delete"

    ''' <summary>
    ''' Deletes the row or rows with the given MobileMaintenanceID on a connection opened here from
    ''' ApplicationVariables.gConnectionString. No transaction is used, so the delete commits as
    ''' soon as the statement completes.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngMobileMaintenanceID As Int64)

        Try
            Dim strSQL As String = "DELETE FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' This connection belongs to this method alone. The Using block disposes it even if
            ' Open or the delete throws.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                    ' The affected row count is ignored, so deleting an ID that does not exist
                    ' finishes without error.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Closes the connection explicitly before the Using block disposes it. Dispose
                ' alone would also close it.
                scConnection.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.Delete: Error deleting data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by ID on a connection supplied by the caller, which must already be open because
    ''' ExecuteNonQuery does not open it. No transaction is attached, so this overload cannot be
    ''' used on a connection that has a pending local transaction; SqlClient rejects such a command.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngMobileMaintenanceID As Int64)

        Try
            Dim strSQL As String = "DELETE FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                ' As with the other overloads, zero affected rows are not treated as an error.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.Delete: Error deleting data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by ID inside the caller's transaction, so the row is removed only if the caller
    ''' commits, and a rollback restores it. The connection must be the open connection that owns
    ''' stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngMobileMaintenanceID As Int64)

        Try
            Dim strSQL As String = "DELETE FROM [eaMobileMaintenance] WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)
                ' Any SQL error, such as a constraint that blocks the delete, comes back as an
                ' ApplicationException. The transaction is not rolled back here, so the caller
                ' decides whether to commit or roll back.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileMaintenance.Delete: Error deleting data from table ""eaMobileMaintenance"": " & ex.Message, ex)
        End Try

    End Sub

    #End Region

    #End Region

End Class
