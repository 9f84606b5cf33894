' Reads rows of the eaCheckOutFrequency table, with its four columns, into a DataTable or DataSet
' for the rest of the partial class. Each reader starts from a fixed SELECT. Depending on the
' overload, it adds a WHERE clause built from caller-supplied SqlParameter names, or one that
' matches a single CheckOutFrequencyID. The parameter clauses use equality, or LIKE for string
' values in the Like variants. The Sort variants append an ORDER BY that must first pass
' CheckOrderBy. Each call opens its own connection from gConnectionString, fills the result and
' closes the connection, so no connection or command state is kept between calls. Any failure
' other than a thread abort reaches the caller as an ApplicationException with the original
' exception inside.
Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region "GetDataTable and GetDataSet"

#Region "GetDataTable"

    Friend Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                ' The name check runs before any SQL is sent. The ApplicationException thrown here
                ' is caught by the generic handler below and wrapped again, with this text
                ' appended to the outer message.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name to form the bracketed column, while
                ' the untouched name stays as the placeholder. That way each column test reads its
                ' value from the same SqlParameter that named it.
                strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                ' Join puts AND between the clauses, so a row must satisfy all of them. A DBNull
                ' value still produces '= @Name', which under the default ANSI_NULLS setting
                ' matches no row, because NULL = NULL is not true in SQL.
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            ' All three objects are disposed at End Using even when Fill throws, so a failed query
            ' does not leave the connection open.
            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                ' Parameters are attached after the SQL text is fixed, and the names in the text
                ' and in the collection must match exactly. ADO.NET rejects a SqlParameter that
                ' already belongs to another command's collection, so callers need fresh parameter
                ' objects for each call.
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataTable = New DataTable("eaCheckOutFrequency")
                ' Fill adds the four selected columns and one row per match to the named
                ' DataTable. An empty result gives a table with no rows rather than Nothing.
                SqlDataAdapter.Fill(GetDataTable)
                ' Fill leaves a connection that was already open still open, hence the explicit
                ' Close before disposal.
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so the handler below does not turn it into an
            ' ApplicationException.
            Throw

        Catch ex As Exception
            ' Every other failure, including the '@' name check and connection or SQL errors,
            ' reaches the caller as an ApplicationException whose inner exception is the original.
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filter building as the ParamArray GetDataTable, plus an ORDER BY that
    ''' CheckOrderBy validates. Nothing or an empty string sorts by [CheckOutFrequencyID]. Anything
    ''' outside the column-list pattern aborts the call.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            ' ORDER BY must follow the WHERE clause in SQL, which is why it is appended only after
            ' the filters are joined.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataTableSort = New DataTable("eaCheckOutFrequency")
                SqlDataAdapter.Fill(GetDataTableSort)
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The test uses the runtime type of Value, not the parameter's SqlDbType. A
                ' text-typed parameter whose Value is DBNull or Nothing therefore falls through to
                ' '='. The choice is made per parameter, so one call can mix LIKE and = clauses.
                If TypeOf spParam.Value Is String Then
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Guid, Boolean, date and other non-string values keep exact matching.
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataTableLike = New DataTable("eaCheckOutFrequency")
                SqlDataAdapter.Fill(GetDataTableLike)
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filter of GetDataTableLike with the validated ORDER BY of
    ''' GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            ' An invalid strOrderBy throws here, before any connection is created.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataTableLikeSort = New DataTable("eaCheckOutFrequency")
                SqlDataAdapter.Fill(GetDataTableLikeSort)
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches by CheckOutFrequencyID alone, using a fixed WHERE clause, so there are no parameter
    ''' names to check. An id with no match returns an empty table.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable(ByVal guidCheckOutFrequencyID As System.Guid) As DataTable
        Try
            Dim strSQL As String

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]" &
                     " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                ' AddWithValue infers the SQL type from the Guid, giving a uniqueidentifier
                ' parameter whose name matches the placeholder in strSQL.
                SqlSelectCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
                GetDataTable = New DataTable("eaCheckOutFrequency")
                SqlDataAdapter.Fill(GetDataTable)
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Single-id lookup with an ORDER BY. The sort text is still validated, even though the id
    ''' filter alone decides which rows come back.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidCheckOutFrequencyID As System.Guid) As DataTable
        Try
            Dim strSQL As String

            ' CheckOrderBy runs while the string is built, so a bad sort order fails before the
            ' connection is created.
            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]" &
                     " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
                GetDataTableSort = New DataTable("eaCheckOutFrequency")
                SqlDataAdapter.Fill(GetDataTableSort)
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataTable: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "GetDataSet"

    ''' <summary>
    ''' Returns the whole table, unfiltered and in no guaranteed order, inside a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Try
            Dim strSQL As String

            'Get the base sql...
            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                GetDataSet = New DataSet
                ' Passing the table name makes Fill create the DataTable inside the DataSet under
                ' 'eaCheckOutFrequency', which is the name callers use with Tables().
                SqlDataAdapter.Fill(GetDataSet, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole table ordered by the validated strOrderBy, or by [CheckOutFrequencyID]
    ''' when strOrderBy is empty or Nothing.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Try
            Dim strSQL As String

            'Get the base sql...
            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency] ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                GetDataSetSort = New DataSet
                SqlDataAdapter.Fill(GetDataSetSort, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of the ParamArray GetDataTable, with the same equality WHERE clause. A
    ''' call with no arguments resolves to the parameterless GetDataSet; an explicit empty array
    ''' reaches this overload and returns the same rows.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                ' The SqlParameter objects named in the WHERE clause supply its values here.
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataSet = New DataSet
                SqlDataAdapter.Fill(GetDataSet, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filters by equality like the ParamArray GetDataSet and sorts like GetDataSetSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            ' For strOrderBy 'CheckOutFrequencyDateTime DESC' and one parameter @ContactID, the
            ' statement ends with WHERE [ContactID] = @ContactID ORDER BY
            ' CheckOutFrequencyDateTime DESC.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataSetSort = New DataSet
                SqlDataAdapter.Fill(GetDataSetSort, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet counterpart of GetDataTableLike: String values use LIKE with the caller's own
    ''' wildcards, and all other values use =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataSetLike = New DataSet
                SqlDataAdapter.Fill(GetDataSetLike, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Applies LIKE filtering plus a validated ORDER BY and returns the result in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhereClauseParams As New List(Of String)()

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]"

            'Parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClauseParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam

            'Add where clause
            If strWhereClauseParams.Count > 0 Then
                strSQL &= " WHERE " & Join(strWhereClauseParams.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddRange(aspParams)
                GetDataSetLikeSort = New DataSet
                SqlDataAdapter.Fill(GetDataSetLikeSort, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Single-id fetch into a DataSet; the result has the same shape as the one GetRecord returns.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidCheckOutFrequencyID As System.Guid) As DataSet
        Try
            Dim strSQL As String

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]" &
                     " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
                GetDataSet = New DataSet
                SqlDataAdapter.Fill(GetDataSet, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Id lookup into a DataSet with an ORDER BY that CheckOrderBy must accept.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidCheckOutFrequencyID As System.Guid) As DataSet
        Try
            Dim strSQL As String

            ' The id filter and the ORDER BY share one string, so the WHERE clause comes first, as
            ' SQL requires.
            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]" &
                     " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID ORDER BY " & CheckOrderBy(strOrderBy)

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                SqlSelectCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
                GetDataSetSort = New DataSet
                SqlDataAdapter.Fill(GetDataSetSort, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaCheckOutFrequency.GetDataSet: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

#End Region

    'Accepts only column names with an optional ASC or DESC, separated by commas
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Null or empty input skips the pattern check and sorts by the id column.
        If String.IsNullOrEmpty(strOrderBy) Then Return "[CheckOutFrequencyID]"
        ' Each item is one name made of letters, digits and underscores, optionally in brackets,
        ' followed by an optional ASC or DESC in any case. Items are separated by commas, with any
        ' spacing. 'ContactID desc, [CheckOutFrequencyDateTime]' passes. 'ContactID + 1',
        ' 'dbo.ContactID' and a whitespace-only string fail. The pattern does not check the name
        ' against the table, so an unknown column passes here and fails only when SQL Server runs
        ' the query.
        If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy,
                "^\s*\[?\w+\]?(\s+(ASC|DESC))?(\s*,\s*\[?\w+\]?(\s+(ASC|DESC))?)*\s*$",
                System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' Raised inside the caller's Try block, so it reaches the caller wrapped in that
            ' method's ApplicationException.
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The input is returned unchanged, spacing and brackets included, and placed directly
        ' after ORDER BY.
        Return strOrderBy
    End Function

#End Region

#Region "GetRecord"

    ''' <summary>
    ''' Returns the rows with the given CheckOutFrequencyID in a DataSet table named
    ''' eaCheckOutFrequency. The query matches GetDataSet(Guid), and only the method name in the
    ''' error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidCheckOutFrequencyID As System.Guid) As DataSet
        Try
            Dim strSQL As String

            strSQL = "SELECT [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" &
                     " FROM [eaCheckOutFrequency]" &
                     " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"

            Using SqlConnection As New SqlClient.SqlConnection(gConnectionString), _
                  SqlSelectCommand As New SqlClient.SqlCommand(strSQL, SqlConnection), _
                  SqlDataAdapter As New SqlClient.SqlDataAdapter(SqlSelectCommand)

                SqlConnection.Open()
                ' The placeholder name must stay identical to the one in strSQL, or SQL Server
                ' reports an undeclared variable.
                SqlSelectCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
                GetRecord = New DataSet
                ' An unknown id yields no rows, but a DataSet is still returned rather than
                ' Nothing unless an exception is thrown.
                SqlDataAdapter.Fill(GetRecord, "eaCheckOutFrequency")
                SqlConnection.Close()
            End Using

        Catch Threadex As Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The message names GetRecord, which tells failures here apart from those of the
            ' GetDataSet overloads.
            Throw New ApplicationException("clseaCheckOutFrequency.GetRecord: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
