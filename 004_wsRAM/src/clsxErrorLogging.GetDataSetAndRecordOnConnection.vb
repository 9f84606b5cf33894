' Reads rows from the xErrorLogging table through a caller-supplied SqlConnection and returns them
' as a DataTable, a DataSet or a single DataRow. Every method builds the same four-column SELECT.
' Some add a WHERE clause from SqlParameter objects, using each parameter name without its '@' as
' the column name and the full name as the placeholder. The sort variants append an ORDER BY
' string after passing it to ValidateOrderBy. The Like variants test String values with LIKE and
' all other values with '=', while the plain variants always use '='. Any failure except a thread
' abort comes back as an ApplicationException with the original in InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clsxErrorLogging


#Region "Fetch records"


	' //-----------------------------------------------------------------------
	' //  Like Value(s)
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		' This is assigned only inside the Try, after Fill. Every path that leaves the Try without
		' assigning it throws instead, so the Return below always hands back a filled table.
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				' Each name needs the '@' prefix because it is used twice: once without the '@' as
				' the bracketed column name, and once unchanged as the placeholder. This
				' ApplicationException is raised inside the Try, so the Catch below wraps it
				' again, and callers find this message in InnerException.
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Only a String value selects LIKE. The code adds no wildcards, so the caller puts
				' them in the value; for example '%timeout%' for @LogDescription gives
				' [LogDescription] LIKE @LogDescription. A value of any other type, including
				' Nothing or DBNull, takes the equality branch.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					' Trim removes every '@' at both ends of the name, so '@LogId' becomes
					' [LogId]. The stripped name must be a column of xErrorLogging, or SQL Server
					' rejects the query when Fill runs.
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			' With no parameters the list stays empty and no WHERE is added, so every row is
			' returned. Several conditions are joined with AND; for example, a String @UserID and
			' a Long @LogId give WHERE [UserID] LIKE @UserID AND [LogId] = @LogId. Passing Nothing
			' as the whole array makes the For Each above throw, and that error is wrapped like
			' any other.
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' The caller's SqlParameter objects themselves are attached to this command to
				' supply values for the placeholders built above. An SqlParameter can belong to
				' only one parameter collection, so each call needs fresh parameter instances.
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dtTable = New DataTable("xErrorLogging")
					' Fill opens the connection if it is closed and closes it again afterwards. If
					' the connection is already open, Fill leaves it open, so its lifetime stays
					' with the caller.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			' A thread abort is rethrown unchanged rather than wrapped, so handlers further up
			' still see the abort's own exception type.
			Throw

		Catch ex As Exception

			' Every other failure, such as a bad parameter name, a SQL error or a connection
			' problem, is wrapped with a method label and the table name. The original exception
			' is kept as InnerException.
			Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dtTable
	End Function

	' //-----------------------------------------------------------------------
	' //  Like Value(s); Order By
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
	ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		' Same filtering as GetDataTableLike, with a caller-supplied sort appended at the end.
		Dim dtTable As DataTable

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' LIKE for String values and '=' for everything else, exactly as in
				' GetDataTableLike.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			' The sort text is passed to ValidateOrderBy and then appended verbatim as SQL, for
			' example '[LogDate] DESC', not as a parameter. It must come after the WHERE clause,
			' because ORDER BY placed before WHERE is invalid SQL.
			ValidateOrderBy(strOrderBy)
			strSQL &= " ORDER BY " & strOrderBy

			' The command is created only after both clauses are complete. So if ValidateOrderBy
			' throws, no query reaches the server, and that exception is wrapped by the Catch
			' below.
			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dtTable = New DataTable("xErrorLogging")
					sdaAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dtTable
	End Function

	' //-----------------------------------------------------------------------
	' //  Value
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngLogId As Long) As DataTable
		Dim dtTable As DataTable

		' Fixed single-key lookup: the only placeholder is @LogId, so no name validation or WHERE
		' building is needed.
		Try
			Dim strSQL As String

			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging] WHERE [LogId] = @LogId"

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' AddWithValue infers BigInt from the Long. A LogId with no matching row yields an
				' empty table, not Nothing.
				scmdSelect.Parameters.AddWithValue("@LogId", lngLogId)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dtTable = New DataTable("xErrorLogging")
					sdaAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dtTable
	End Function

	' //-----------------------------------------------------------------------
	' //  Value; Order By
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	ByVal lngLogId As Long) As DataTable
		Dim dtTable As DataTable

		Try
			Dim strSQL As String

			' Here the sort string is checked before the SQL is built. The WHERE on one LogId
			' comes first and the ORDER BY is appended after it.
			ValidateOrderBy(strOrderBy)
			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging] WHERE [LogId] = @LogId ORDER BY " & strOrderBy

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' The value is bound as a parameter, so the LogId never becomes part of the SQL
				' text.
				scmdSelect.Parameters.AddWithValue("@LogId", lngLogId)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dtTable = New DataTable("xErrorLogging")
					sdaAdapter.Fill(dtTable)
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataTable: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dtTable
	End Function

	' //-----------------------------------------------------------------------
	' //  All Records
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
		Dim dsDataSet As DataSet

		' Unfiltered read: the whole table is loaded into memory in one Fill.
		Try
			Dim strSQL As String

			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			' The query has no placeholders, so no parameters are attached to this command.
			Using scmdSelect As New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					' The rows go into a DataSet table named xErrorLogging, so callers read them
					' through Tables("xErrorLogging"). Filling a new DataSet means nothing from an
					' earlier call is merged in.
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  All Records; Sort Order
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
	ByVal scConnection As SqlConnection) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String

			' With no filter, the validated sort string follows FROM directly, e.g. 'FROM
			' [xErrorLogging] ORDER BY [LogDate]'.
			ValidateOrderBy(strOrderBy)
			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging] ORDER BY " & strOrderBy

			Using scmdSelect As New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Values
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				' Same '@' rule as above: the name serves as both the column name and the
				' placeholder.
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Unlike the Like variants, every parameter is compared with '=' whatever its
				' value type. A String value containing '%' is therefore matched literally, not as
				' a pattern.
				lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' These caller-owned parameter objects supply the values for the equality
				' placeholders.
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					' The result table is again named xErrorLogging inside the new DataSet.
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Values; Sort Order
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
	ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Equality only, as in GetDataSet with parameters.
				lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			' The ORDER BY is appended after the WHERE clause. With no parameters it follows FROM
			' directly, which is still valid SQL.
			ValidateOrderBy(strOrderBy)
			strSQL &= " ORDER BY " & strOrderBy

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' Only the filter values are parameters; the sort text is already embedded in
				' strSQL.
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Like Value(s)
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Only a String value turns the test into LIKE, and the caller supplies any
				' wildcards, e.g. 'A%' on @LogDescription.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				' No parameters means no WHERE, so this returns the whole table, just like
				' GetDataSet(scConnection).
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					' Fill adds one table named xErrorLogging, holding only the rows that passed
					' every AND condition.
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Like Value(s); Order By
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
	ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' LIKE for String values and '=' otherwise; mixing both kinds in one call is
				' allowed because the conditions are simply joined with AND.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If
			' The sort is checked and appended only after the filter loop, so a bad parameter name
			' throws before ValidateOrderBy is ever called.
			ValidateOrderBy(strOrderBy)
			strSQL &= " ORDER BY " & strOrderBy

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' The parameter values fill the placeholders; the ORDER BY part uses none.
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Value
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngLogId As Long) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String

			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging] WHERE [LogId] = @LogId"

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' A single BigInt parameter, which matches the only placeholder in the query.
				scmdSelect.Parameters.AddWithValue("@LogId", lngLogId)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					' When no row has this LogId, the DataSet still holds an xErrorLogging table,
					' with zero rows.
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Value; Sort Order
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	ByVal lngLogId As Long) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String

			' ValidateOrderBy runs before the SQL string exists, so an invalid sort throws before
			' any command is created.
			ValidateOrderBy(strOrderBy)
			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging] WHERE [LogId] = @LogId ORDER BY " & strOrderBy

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' The LogId is bound the same way as in the unsorted lookup, so the two methods
				' return the same rows, differing only in order.
				scmdSelect.Parameters.AddWithValue("@LogId", lngLogId)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataSet: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Value
	' //-----------------------------------------------------------------------
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngLogId As Long) As DataSet
		' Runs the same query as GetDataSet with a LogId and returns a DataSet, not a single row.
		' Only the label in the error message differs.
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String

			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" &
				" FROM [xErrorLogging] WHERE [LogId] = @LogId"

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				' A Long parameter, inferred as BigInt, matching the single @LogId placeholder.
				scmdSelect.Parameters.AddWithValue("@LogId", lngLogId)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using
		Catch ex1 As Threading.ThreadAbortException

			Throw
		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetRecord: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)
		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Value(s)
	' //-----------------------------------------------------------------------
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" &
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				' Names without '@' are rejected before any SQL runs, then wrapped by the
				' GetRecord Catch below.
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' The match is always an equality test here. A String value is compared exactly,
				' not as a LIKE pattern.
				lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				' An empty parameter list leaves the query unfiltered, so this can return every
				' record, not just one.
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using
		Catch ex1 As Threading.ThreadAbortException

			Throw
		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetRecord: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)
		End Try

		Return dsDataSet
	End Function

	' //-----------------------------------------------------------------------
	' //  Like Value(s)
	' //-----------------------------------------------------------------------
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsDataSet As DataSet

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' String values become LIKE patterns, exactly as in GetDataSetLike. The caller
				' adds '%' or '_' to widen the match.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			Using scmdSelect As New SqlCommand(strSQL, scConnection)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					dsDataSet = New DataSet
					' All matching rows are returned despite the method name; the caller picks the
					' one it needs from Tables("xErrorLogging").
					sdaAdapter.Fill(dsDataSet, "xErrorLogging")
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetRecord: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return dsDataSet
	End Function

#End Region

#Region "Fetch DataRow Object"

	' //-----------------------------------------------------------------------
	' //  All Records
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
		' Starts as Nothing, so an empty result returns Nothing instead of a row.
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String

			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			' The command is bound to stTransaction, which SqlCommand requires when the connection
			' has a pending local transaction. Nothing can be passed when there is none.
			Using scmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					Using dtTable As New DataTable("xErrorLogging")
						sdaAdapter.Fill(dtTable)
						' With no WHERE or ORDER BY, Rows(0) is whichever row the server sends
						' first, because an unsorted SQL result has no defined order.
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return drRow
	End Function

	' //-----------------------------------------------------------------------
	' //  Values
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
	ByVal ParamArray aspParams() As SqlParameter) As DataRow
		' Remains Nothing when no row matches the filter.
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' Equality only; for example '@LogId' with 7 gives WHERE [LogId] = @LogId and
				' returns that log entry if it exists.
				lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' The command joins the caller's transaction, so the read sees rows written earlier in
			' that same uncommitted transaction.
			Using scmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					Using dtTable As New DataTable("xErrorLogging")
						sdaAdapter.Fill(dtTable)
						' When several rows match, only the first is returned and the rest are
						' dropped with the table.
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return drRow
	End Function

	' //-----------------------------------------------------------------------
	' //  Like Value(s)
	' //-----------------------------------------------------------------------
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
	ByVal ParamArray aspParams() As SqlParameter) As DataRow
		' Stays Nothing if the LIKE or equality filter matches no row.
		Dim drRow As DataRow = Nothing

		Try
			Dim strSQL As String
			Dim aspParam As SqlParameter
			Dim lstWhere As New List(Of String)


			'Build the SQL query string:
			strSQL = "SELECT [LogId], [LogDescription], [LogDate], [UserID]" & _
				" FROM [xErrorLogging]"

			'Validate and add any specified parameters to the Where clause:
			For Each aspParam In aspParams
				If (aspParam.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
				End If
				' String values use LIKE, so a pattern such as '%disk%' may match many rows, and
				' only one of them is returned below.
				If TypeOf aspParam.Value Is String Then
					'If string parameter, defaults like operator for user-convenience
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
				Else
					lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
				End If
			Next
			If lstWhere.Count > 0 Then
				strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' The command is enlisted in stTransaction, as in the other GetDataRow overloads.
			Using scmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				scmdSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmdSelect)
					Using dtTable As New DataTable("xErrorLogging")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Rows(0) is the first match in whatever order the server returns,
							' since this query has no ORDER BY.
							drRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex1 As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxErrorLogging.GetDataRow: Error retrieving data from table ""xErrorLogging"": " & ex.Message, ex)

		End Try

		Return drRow
	End Function

#End Region

End Class
