' Runs SELECT queries against the aTemporyAsset table, each reading the same ten columns, and
' returns the rows as a DataSet, a DataTable or a single DataRow. The DataSet methods open and
' dispose their own connection built from gConnectionString. The DataTable and DataRow methods run
' on a connection the caller passes in and leave it to the caller. The ParamArray overloads turn
' each SqlParameter name into a test on the column of the same name, joined with AND; the "Like"
' variants use LIKE for String values and = for everything else. The "Sort" variants check the
' caller's ORDER BY text with CheckOrderByClause before appending it. Every exception other than
' ThreadAbortException is rewrapped as an ApplicationException that keeps the original as
' InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsaTemporyAsset

    ''' <summary>
    ''' Reject an ORDER BY clause that holds anything but column names, brackets, commas and sort keywords.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <remarks></remarks>
    Private Shared Sub CheckOrderByClause(ByVal strOrderBy As String)
        ' Nothing or an empty string means no sort and passes at once; text of only spaces does
        ' not exit here, fails the pattern below and throws, even though the callers would append
        ' no ORDER BY for it.
        If String.IsNullOrEmpty(strOrderBy) Then Exit Sub
        ' The first pass is a per-character whitelist: letters, digits, whitespace and the five
        ' characters [ ] , _ . are allowed, so quotes, semicolons, dashes, parentheses and
        ' asterisks are rejected on sight; e.g. "TemporyAssetCode DESC;" fails at the ';'.
        For Each chrOrderBy As Char In strOrderBy
            ' Char.IsLetterOrDigit accepts any Unicode letter or digit, not only ASCII ones; the
            ' second pass below is what limits the overall shape.
            If Not (Char.IsLetterOrDigit(chrOrderBy) OrElse Char.IsWhiteSpace(chrOrderBy) OrElse "[],_.".IndexOf(chrOrderBy) >= 0) Then
                ' The message echoes the whole rejected text, and since callers invoke this check
                ' inside their own Try, it reaches them wrapped once more.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
        Next
        ' Each comma-separated item must be a column name, optionally qualified with periods,
        ' followed by nothing but an optional ASC or DESC.
        If Not Regex.IsMatch(strOrderBy, "^\s*(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))*(\s+(ASC|DESC))?)*\s*\z", RegexOptions.IgnoreCase) Then
            ' Reached when the shape check fails: "[TemporyAssetCode] DESC, TemporyAssetPO" and
            ' "a.b asc" match, while "TemporyAssetCode DESC DESC", "TemporyAssetCode
            ' TemporyAssetPO" and a trailing comma do not; names are not checked against the
            ' table, so an unknown column passes here and fails only when SQL Server runs the
            ' query.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
    End Sub

    ''' <summary>
    ''' Return [aTemporyAsset] records using 1 or more input parameters, sorted.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            ' The clause is validated before any SQL text is built because it is later
            ' concatenated into the statement verbatim, not passed as a parameter.
            CheckOrderByClause(strOrderBy)
            ' Collects one condition string per parameter; they are joined with AND once the loop
            ' ends.
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            ' Each parameter name is both the column and the placeholder: "@TemporyAssetCode" with
            ' value "TA%" becomes "[TemporyAssetCode] LIKE @TemporyAssetCode", and
            ' "@TemporyAssetIsActive" with value True becomes "[TemporyAssetIsActive] =
            ' @TemporyAssetIsActive".
            For Each spParam As SqlParameter In aspParams
                ' A name without the leading '@' aborts the whole call before any connection is
                ' opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The operator depends on the runtime type of Value, not on the parameter's
                    ' SqlDbType: String values get LIKE, so % and _ inside them act as wildcards,
                    ' while Nothing, DBNull, numbers, dates and Guids get =.
                    If TypeOf (spParam.Value) Is String Then
                        ' Trim strips every leading and trailing '@', so only the bare column name
                        ' goes inside the brackets while the placeholder keeps its original name.
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            ' With no parameters the list stays empty, no WHERE is written and every row of the
            ' table comes back; two or more tests are joined with AND, so a row must pass all of
            ' them.
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If
            ' ORDER BY must follow the WHERE clause; text of only spaces never gets this far
            ' because CheckOrderByClause has already thrown for it.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' This connection is owned by this call; the nested Using blocks dispose the adapter,
            ' command and connection even when Return or an exception leaves them early.
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened explicitly before the command is built; the Using below closes it on the
                ' way out.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddRange attaches the caller's own SqlParameter objects, and a SqlParameter
                    ' that already belongs to one command's collection cannot be added to another,
                    ' so each call needs parameter objects not already used by another command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        ' Filling under the name "aTemporyAsset" lets callers read the result as
                        ' ds.Tables("aTemporyAsset").
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged so the abort keeps its own type instead of being turned into the
            ' ApplicationException below.
            Throw

        Catch ex As Exception
            ' Wraps SQL errors and the '@' and ORDER BY validation failures alike; ex.Message is
            ' appended to the text and ex is kept as InnerException for the full detail.
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a single [aTemporyAsset] record.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal guidTemporyAssetID As Guid) As DataSet
        Try
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers a uniqueidentifier parameter from the Guid, so the
                    ' lookup compares TemporyAssetID by value; no match returns a DataSet without
                    ' rows rather than raising an error.
                    scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a single [aTemporyAsset] record.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String,
        ByVal guidTemporyAssetID As Guid) As DataSet
        Try
            ' Same keyed lookup as GetDataSet(Guid), with the validated ORDER BY placed after the
            ' fixed WHERE; e.g. "TemporyAssetReceivedDate DESC" orders every row that shares that
            ' ID.
            CheckOrderByClause(strOrderBy)
            ' The If expression appends nothing for Nothing or empty text, so the statement then
            ' ends at the WHERE clause.
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataSet: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a single [aTemporyAsset] record.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal guidTemporyAssetID As Guid) As DataSet
        Try
            ' Runs the same keyed query as GetDataSet(Guid); only the method name in the error
            ' text differs.
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a single [aTemporyAsset] record using 1 or more input parameters.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Unlike GetRecordLike, every parameter becomes an equality test, even a
                    ' String, so a value of "TA%" matches only the literal text TA%.
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The returned DataSet holds every row that passes the tests, so it can
                    ' contain more than one row.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a single [aTemporyAsset] record using 1 or more input parameters.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Same LIKE-for-strings rule as GetDataSetLikeSort, but with no ORDER BY, so
                    ' rows come back in whatever order the server chooses.
                    If TypeOf (spParam.Value) Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Dim dsTemporyAsset As New DataSet
                        sdaAdapter.Fill(dsTemporyAsset, "aTemporyAsset")
                        Return dsTemporyAsset
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetRecord: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Return a DataRow of [aTemporyAsset] values.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' Assigning the function name sets the default result, so any path that finishes without
        ' reaching Return yields Nothing.
        GetDataRow = Nothing

        Try
            ' There is no WHERE or ORDER BY, so the row returned is whichever row the server sends
            ' first.
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"
            ' The caller's connection is used as given and is not disposed here;
            ' SqlDataAdapter.Fill opens it if it is closed and closes it again afterwards, and
            ' leaves an already open connection open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTemporyAsset As New DataTable("aTemporyAsset")
                        sdaAdapter.Fill(dtTemporyAsset)
                        ' An empty result skips this Return, and the Nothing set at the top is
                        ' returned instead.
                        If dtTemporyAsset.Rows.Count > 0 Then
                            Return dtTemporyAsset.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataRow of [aTemporyAsset] values using 1 or more input parameters.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing

        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            ' Parameters map to equality tests as in GetRecord(ParamArray); only the first
            ' matching row is kept, and no ORDER BY decides which one that is when several rows
            ' match.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTemporyAsset As New DataTable("aTemporyAsset")
                        sdaAdapter.Fill(dtTemporyAsset)
                        If dtTemporyAsset.Rows.Count > 0 Then
                            Return dtTemporyAsset.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataRow of [aTemporyAsset] values using 1 or more input parameters.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing

        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' String values use LIKE, so the first row that matches the pattern is
                    ' returned; e.g. "@TemporyAssetCode" set to "TA%" may return any row whose
                    ' code starts with TA.
                    If TypeOf (spParam.Value) Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTemporyAsset As New DataTable("aTemporyAsset")
                        sdaAdapter.Fill(dtTemporyAsset)
                        If dtTemporyAsset.Rows.Count > 0 Then
                            Return dtTemporyAsset.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataRow of [aTemporyAsset] values.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection</param>
    ''' <param name="guidTemporyAssetID">Guid</param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidTemporyAssetID As Guid) As DataRow
        GetDataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset] WHERE [TemporyAssetID] = @TemporyAssetID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as a uniqueidentifier parameter; when no row has that ID, the
                ' Nothing set at the top is returned.
                scCommand.Parameters.AddWithValue("@TemporyAssetID", guidTemporyAssetID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTemporyAsset As New DataTable("aTemporyAsset")
                        sdaAdapter.Fill(dtTemporyAsset)
                        If dtTemporyAsset.Rows.Count > 0 Then
                            Return dtTemporyAsset.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataRow: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataTable of [aTemporyAsset] values.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Try
            ' The caller's connection is used without being disposed; Fill opens and closes it
            ' only if it was closed on entry.
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' This DataTable is not in a Using block because ownership passes to the
                    ' caller through the Return.
                    Dim dtTemporyAsset As New DataTable("aTemporyAsset")
                    sdaAdapter.Fill(dtTemporyAsset)
                    Return dtTemporyAsset
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataTable of [aTemporyAsset] values.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Try
            ' The text is validated before concatenation, as in GetDataSetLikeSort; invalid or
            ' whitespace-only text throws, and the Catch below wraps it.
            CheckOrderByClause(strOrderBy)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTemporyAsset As New DataTable("aTemporyAsset")
                    sdaAdapter.Fill(dtTemporyAsset)
                    Return dtTemporyAsset
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataTable of [aTemporyAsset] values using 1 of more input parameters.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Equality only, as in GetRecord(ParamArray); an empty ParamArray returns the
                    ' whole table.
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTemporyAsset As New DataTable("aTemporyAsset")
                    sdaAdapter.Fill(dtTemporyAsset)
                    Return dtTemporyAsset
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Return a DataTable of [aTemporyAsset] values using 1 of more input parameters.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            CheckOrderByClause(strOrderBy)
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If
            ' The sort follows the WHERE; e.g. a validated "TemporyAssetPO, TemporyAssetCode DESC"
            ' gives "... WHERE ... ORDER BY TemporyAssetPO, TemporyAssetCode DESC".
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' As in the other ParamArray overloads, these parameter objects stay in this
                ' command's collection after the call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTemporyAsset As New DataTable("aTemporyAsset")
                    sdaAdapter.Fill(dtTemporyAsset)
                    Return dtTemporyAsset
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Return a DataTable of [aTemporyAsset] values using 1 of more input parameters.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Dim strWhere As New List(Of String)
            Dim strSQL As String = "SELECT [TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive] FROM [aTemporyAsset]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' This is the only DataTable overload that turns String values into LIKE
                    ' tests; all other values still use =.
                    If TypeOf (spParam.Value) Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dtTemporyAsset As New DataTable("aTemporyAsset")
                    ' Returned to the caller, who owns the table; the connection stays under the
                    ' caller's control.
                    sdaAdapter.Fill(dtTemporyAsset)
                    Return dtTemporyAsset
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Rejected parameter names and query errors both reach the caller as this
            ' ApplicationException, with the original kept as InnerException.
            Throw New ApplicationException("clsaTemporyAsset.GetDataTable: Error retrieving data from table ""aTemporyAsset"": " & ex.Message, ex)

        End Try

    End Function

End Class
