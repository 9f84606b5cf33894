' Reads and deletes rows of the aTemporyAsset table through ADO.NET, and filters rows already
' loaded into a DataTable. The read functions share one fixed column list. Some add a WHERE clause
' built from the caller's SqlParameter names, then fill a DataSet table named aTemporyAsset on the
' caller's connection and transaction. The Delete overloads remove one row by TemporyAssetID,
' either on a connection they open themselves or on the caller's. The two lookup functions turn
' the same kind of parameter list into a DataTable.Select expression, so a table returned by the
' reads can be searched without another database trip. Every method rethrows ThreadAbortException
' unchanged and wraps any other failure in an ApplicationException that keeps the original as its
' inner exception.
Option Explicit On
Option Strict On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection

Partial Friend NotInheritable Class clsaTemporyAsset

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim dsDataSet As DataSet
            Dim strSelect As String
            Dim asWhere As New List(Of String)
            Dim spParam As SqlParameter

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], " _
                  + "[TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] " _
                  + "FROM [aTemporyAsset]"

            For Each spParam In aspParams
                ' The name goes straight into the SQL text as the placeholder, so without the '@'
                ' the statement would not refer to the parameter at all.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' LIKE only widens the match if the caller puts wildcards such as '%' in the
                ' value; a value without wildcards matches like equality.
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" _
                            & spParam.ParameterName.Trim(New Char() {"@"c}) _
                            & "] LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" _
                            & spParam.ParameterName.Trim(New Char() {"@"c}) _
                            & "] = " & spParam.ParameterName)
                End If
            Next

            ' Conditions are joined with AND, so a row must satisfy every parameter; an empty list
            ' leaves the query unfiltered rather than producing a bare WHERE.
            If asWhere.Count > 0 Then
                strSelect += " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            ' strOrderBy is appended as given, so it must be a valid ORDER BY expression. An empty
            ' string leaves out the ORDER BY; an invalid one comes back wrapped in the
            ' ApplicationException below.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect += " ORDER BY " & strOrderBy

            ' The command is enlisted in stTransaction, so it can see rows changed but not yet
            ' committed in that transaction. The connection must already be open, because Fill
            ' would otherwise open and close it itself outside the caller's control.
            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached, not copies, and their names
                ' must match the placeholders written into the WHERE clause above.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet
                    ' The result table is named aTemporyAsset, which is the name callers use to
                    ' find it in the DataSet. A query with no matches still yields that table,
                    ' with its columns and zero rows.
                    sdaDataAdapter.Fill(dsDataSet, "aTemporyAsset")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the one row whose TemporyAssetID equals the given Guid, or an aTemporyAsset table
    ''' with no rows if none matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid) As DataSet
        Try
            Dim dsDataSet As DataSet
            Dim strSelect As String

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], " _
                  + "[TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] " _
                  + "FROM [aTemporyAsset] " _
                  + "WHERE [TemporyAssetID] = @TemporyAssetID"


            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers the parameter type from the Guid, which maps to SQL Server's
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "aTemporyAsset")
                    Return dsDataSet
                End Using
            End Using


        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet and returns the same DataSet shape; the two differ only in
    ''' the name given in their error messages.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid) As DataSet
        Try
            Dim dsDataSet As DataSet
            Dim strSelect As String

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], " _
                  + "[TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] " _
                  + "FROM [aTemporyAsset] " _
                  + "WHERE [TemporyAssetID] = @TemporyAssetID"


            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "aTemporyAsset")
                    Return dsDataSet
                End Using
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetDataSetLikeSort, but every parameter becomes an equality test whatever its value
    ''' type, and no ORDER BY is added.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim dsDataSet As DataSet
            Dim strSelect As String
            Dim asWhere As New List(Of String)
            Dim spParam As SqlParameter

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], " _
                  + "[TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] " _
                  + "FROM [aTemporyAsset]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim strips '@' from both ends of the name, while the placeholder keeps the name
                ' exactly as given.
                asWhere.Add("[" _
                            & spParam.ParameterName.Trim(New Char() {"@"c}) _
                            & "] = " & spParam.ParameterName)
            Next

            If asWhere.Count > 0 Then
                strSelect += " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "aTemporyAsset")
                    Return dsDataSet
                End Using
            End Using


        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same WHERE clause as GetDataSetLikeSort, with LIKE for string values and '=' for
    ''' the rest, but never adds an ORDER BY.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim dsDataSet As DataSet
            Dim strSelect As String
            Dim asWhere As New List(Of String)
            Dim spParam As SqlParameter

            strSelect = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], " _
                  + "[TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] " _
                  + "FROM [aTemporyAsset]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    asWhere.Add("[" _
                            & spParam.ParameterName.Trim(New Char() {"@"c}) _
                            & "] LIKE " & spParam.ParameterName)
                Else
                    asWhere.Add("[" _
                            & spParam.ParameterName.Trim(New Char() {"@"c}) _
                            & "] = " & spParam.ParameterName)
                End If


            Next

            If asWhere.Count > 0 Then
                strSelect += " WHERE " & Join(asWhere.ToArray(), " AND ")
            End If

            Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    dsDataSet = New DataSet
                    sdaDataAdapter.Fill(dsDataSet, "aTemporyAsset")
                    Return dsDataSet
                End Using
            End Using


        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens its own connection from ApplicationVariables.gConnectionString, so the delete commits
    ''' on its own and cannot be rolled back with any caller's transaction. An ID that matches no
    ''' row deletes nothing and raises no error, because the affected-row count is not checked.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidTemporyAssetID As Guid)
        Try
            Dim strDelete As String

            strDelete = "DELETE FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            ' The Using block disposes the connection even when ExecuteNonQuery throws, in which
            ' case the explicit Close below is skipped.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strDelete, scConnection)
                    scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Delete: Error deleting data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the caller's connection, which must already be open. No transaction is set on the
    ''' command, so a connection with a pending local transaction makes ExecuteNonQuery throw
    ''' InvalidOperationException; such callers need the overload that takes stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidTemporyAssetID As Guid)
        Try
            Dim strDelete As String

            strDelete = "DELETE FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            Using scCommand As New SqlCommand(strDelete, scConnection)
                scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Delete: Error deleting data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the row is only gone for good once that transaction
    ''' commits, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidTemporyAssetID As Guid)
        Try
            Dim strDelete As String

            strDelete = "DELETE FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"

            Using scCommand As New SqlCommand(strDelete, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.Delete: Error deleting data from table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Filters rows already in memory rather than querying the server. The parameters only carry a
    ''' column name and a value, and each is turned into a literal in a DataTable expression.
    ''' Matches are joined with AND. Only the first matching row is returned, and Nothing is
    ''' returned when nothing matches.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim asFilter As New List(Of String)
        Dim spParam As SqlParameter
        Dim drarrResult As DataRow()

        Try
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Single quotes are doubled so that a value like a'b becomes the literal 'a''b'
                ' instead of ending the string early.
                If TypeOf spParam.Value Is String Then
                    asFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' The Boolean is written as the quoted text True or False, which the
                    ' expression engine converts when comparing it with a Boolean column.
                    asFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CType(spParam.Value, Boolean)) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The invariant culture formats the date as month/day/year with the time,
                    ' inside # delimiters. This is the date literal form that DataTable
                    ' expressions parse, regardless of the user's regional settings.
                    asFilter.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant culture keeps '.' as the decimal separator. For example, 12.5
                    ' gives "Col = 12.5" even where the local culture would write 12,5, which the
                    ' expression parser would not read as one number.
                    asFilter.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, such as a Guid, has no literal form here and stops the
                    ' lookup.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is an empty string, and DataTable.Select then returns
            ' all rows, so the first row of the table is returned.
            drarrResult = dtTable.Select(String.Join(" AND ", asFilter.ToArray()))

            If drarrResult Is Nothing OrElse drarrResult.Length = 0 Then
                Return Nothing
            Else
                Return drarrResult(0)
            End If

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.LookupDataRowFromTable: Error filtering data in table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filter rules as LookupDataRowFromTable, but copies every matching row into a
    ''' new table with the source table's schema instead of returning only the first row.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim asFilter As New List(Of String)
        Dim spParam As SqlParameter
        Dim drarrResult As DataRow()
        Dim dtResult As DataTable
        Dim drRow As DataRow

        Try
            ' Clone copies the columns and constraints but no rows, so the result starts empty and
            ' the source table is never changed.
            dtResult = dtTable.Clone()

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    asFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    asFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CType(spParam.Value, Boolean)) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    asFilter.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    asFilter.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            drarrResult = dtTable.Select(String.Join(" AND ", asFilter.ToArray()))

            If Not drarrResult Is Nothing Then
                For Each drRow In drarrResult
                    ' ImportRow copies the row's values and its row state into dtResult. The
                    ' returned rows are therefore separate from the originals, and edits to them
                    ' do not reach dtTable.
                    dtResult.ImportRow(drRow)
                Next
            End If

            ' When nothing matches, an empty table with the full schema is returned rather than
            ' Nothing, so callers can test Rows.Count.
            Return dtResult

        Catch Ex As System.Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.LookupDataTableFromTable: Error filtering data in table ""aTemporyAsset"": " & Ex.Message, Ex)
        End Try
    End Function


End Class
