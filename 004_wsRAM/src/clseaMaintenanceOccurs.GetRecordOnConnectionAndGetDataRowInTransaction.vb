' Builds and runs SELECT queries against the eaMaintenanceOccurs table, always returning the same
' nine columns, and hands back the results as a DataSet, a DataTable or a single DataRow. The
' parameter-array methods turn each SqlParameter's name, minus its leading "@", into a column name
' and join one condition per parameter with AND. The "Like" variants use LIKE for string values
' and "=" for everything else. The "Sort" variants append an ORDER BY clause that GetSafeOrderBy
' has first checked against the fixed list of column names in astrSortColumns. Methods that take a
' SqlTransaction attach it to the command so the read runs inside the caller's transaction.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceOccurs

#Region " Public Methods "

	Friend Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, _
	  ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' This function returns a dataset containing all rows and colums of the record(s)
		' contained within the table that match the provided parameters.  If the provided
		' parameters have the CString datatype, then the LIKE statement is used instead
		' of the equals sign, to provide wildcard matching.

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				' The parameter name doubles as the column name, so it must start with "@". This
				' exception is raised inside the Try, so the Catch below wraps it again with the
				' method prefix.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Only a value whose runtime type is String takes the LIKE branch. Nothing, DBNull
				' and any numeric, Boolean or date value use "=". Wildcards such as % and _
				' therefore work only on string columns.
				If TypeOf spParam.Value Is [String] Then
					' Trim removes "@" from both ends of the name, so
					' "@MaintenanceOccursDescription" becomes the bracketed column
					' [MaintenanceOccursDescription].
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next

			' Skipping the WHERE keyword when no parameters were given keeps the SQL valid. "
			' WHERE " followed by an empty join would be a syntax error.
			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			' The same SqlParameter objects that named the columns are added here, so each
			' placeholder in the WHERE text finds a matching value. A SqlParameter can belong to
			' only one command's collection at a time, so callers should pass fresh parameter
			' objects for each call.
			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddRange(aspParams)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					' The filled table is named eaMaintenanceOccurs, so callers can read it as
					' Tables("eaMaintenanceOccurs") rather than by position.
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged so it is not turned into an
			' ApplicationException by the general handler below.
			Throw

		Catch ex As Exception
			' Every other failure, including a bad parameter name, becomes an
			' ApplicationException. Its message carries the method prefix and the original
			' message, and the original exception is kept as the inner exception.
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Works like GetDataSetLike but adds an ORDER BY clause after any WHERE clause. strOrderBy is
	''' checked by GetSafeOrderBy before it is put into the SQL. An empty or Nothing strOrderBy
	''' fails that check and surfaces as an ApplicationException from the Catch below.
	''' </summary>
	Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	  ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' This function returns a dataset containing all rows and colums of the record(s)
		' contained within the table that match the provided parameters.  If the provided
		' parameters have the CString datatype, then the LIKE statement is used instead
		' of the equals sign, to provide wildcard matching.

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is [String] Then
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			' ORDER BY must follow WHERE in T-SQL, which is why it is appended last. For example,
			' "MaintenanceOccursNoOfDays DESC, MaintenanceOccursID" passes the check and is
			' appended exactly as written.
			strSQL += " ORDER BY " & GetSafeOrderBy(strOrderBy)

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddRange(aspParams)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a DataSet whose eaMaintenanceOccurs table holds the rows whose MaintenanceOccursID
	''' equals the given key. When no row matches, the table is empty rather than missing.
	''' </summary>
	Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, _
	  ByVal lngMaintenanceOccursID As Int64) As DataSet
		' This function returns a dataset containing all rows and colums of the record
		' contained within the table that has the provided primary key value.

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

			' The key is passed as a parameter rather than concatenated into the SQL. AddWithValue
			' infers the parameter's SQL type from the Int64 argument.
			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Runs the same key lookup as GetDataSet but appends a validated ORDER BY clause. The sort has
	''' an effect only when more than one row shares the key.
	''' </summary>
	Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
	ByVal lngMaintenanceOccursID As Int64) As DataSet
		' This function returns a dataset containing all rows and colums of the record
		' contained within the table that has the provided primary key value.

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID ORDER BY " & GetSafeOrderBy(strOrderBy)

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataSet: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Runs the same query and fills the same named table as the key-based GetDataSet. The two
	''' differ only in the method name used in the error message.
	''' </summary>
	Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, _
  ByVal lngMaintenanceOccursID As Int64) As DataSet
		' This function returns a dataset containing all rows and colums of the record
		' contained within the table that has the provided primary key value.

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Builds the same parameter-driven WHERE clause as GetDataSetLike, except that every
	''' parameter, strings included, is compared with "=". A value such as "Week%" therefore matches
	''' only that literal text. With no parameters, every row is returned.
	''' </summary>
	Friend Shared Overloads Function GetRecord(ByVal scConnection As SqlConnection, _
	  ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' This function returns a dataset containing all rows and colums of the record(s)
		' contained within the table that match the provided parameters exactly.

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
  "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' There is no type test here, so the condition is always "[Column] = @Column".
				alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddRange(aspParams)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Builds the same LIKE-for-strings WHERE clause as GetDataSetLike and returns the same DataSet
	''' shape. It differs only in the prefix of its error message.
	''' </summary>
	Friend Shared Overloads Function GetRecordLike(ByVal scConnection As SqlConnection, _
		  ByVal ParamArray aspParams() As SqlParameter) As DataSet
		' This function returns a dataset containing all rows and colums of the record(s)
		' contained within the table that match the provided parameters.  If the provided
		' parameters have the CString datatype, then the LIKE statement is used instead
		' of the equals sign, to provide wildcard matching.

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is [String] Then
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters to collection.
				scmSQLCommand.Parameters.AddRange(aspParams)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the dataset.
					Dim dtsDataSet As New DataSet
					sdaSqlDataAdapter.Fill(dtsDataSet, "eaMaintenanceOccurs")

					Return dtsDataSet

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetRecord: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Reads the whole table and returns its first row, or Nothing when the table is empty. No
	''' ORDER BY is given, so which row comes first is decided by the server. The row stays attached
	''' to its DataTable and can still be read after the Using block ends.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
	ByVal stTransaction As SqlTransaction) As DataRow
		' This function returns the first record of the table as a datarow.

		Dim drwDataRow As DataRow = Nothing

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs]"

			' The transaction is attached to the command so the read runs inside the caller's
			' transaction and can see its uncommitted changes. The connection passed in must be
			' the one that owns that transaction.
			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
					Using dtbDataTable As New DataTable("eaMaintenanceOccurs")
						sdaSQLDataAdapter.Fill(dtbDataTable)

						' An empty result leaves drwDataRow as Nothing, so callers must test for
						' Nothing before reading columns.
						If dtbDataTable.Rows.Count > 0 Then
							drwDataRow = dtbDataTable.Rows(0)
						End If

					End Using
				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

		' The return comes after the Try, so it is reached only when the query succeeded. Failures
		' leave the method through the Throw statements above.
		Return drwDataRow

	End Function

	''' <summary>
	''' Applies the exact-match, "=" only, WHERE clause used by GetRecord inside the caller's
	''' transaction and returns the first matching row or Nothing. When several rows match, only the
	''' first one the server returns is kept.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
	ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		' This function returns the first record of the table that matches the provided
		' parameters exactly, as a datarow.

		Dim drwDataRow As DataRow = Nothing

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameters are added before the adapter runs the command, so every
				' placeholder in the WHERE text already has a value when Fill executes.
				scmSQLCommand.Parameters.AddRange(aspParams)
				Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
					Using dtbDataTable As New DataTable("eaMaintenanceOccurs")
						sdaSQLDataAdapter.Fill(dtbDataTable)

						If dtbDataTable.Rows.Count > 0 Then
							drwDataRow = dtbDataTable.Rows(0)
						End If

					End Using
				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

		Return drwDataRow

	End Function

	''' <summary>
	''' Works like the parameter-array GetDataRow but compares String values with LIKE, so a pattern
	''' such as "Week%" can match several rows. Only the first row the server returns is kept; the
	''' method returns Nothing when no row matches.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
	ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		' This function returns the first record of the table that matches the provided
		' parameters, as a datarow.  String parameters are matched with LIKE.

		Dim drwDataRow As DataRow = Nothing

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is [String] Then
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmSQLCommand.Parameters.AddRange(aspParams)
				Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
					Using dtbDataTable As New DataTable("eaMaintenanceOccurs")
						sdaSQLDataAdapter.Fill(dtbDataTable)

						If dtbDataTable.Rows.Count > 0 Then
							drwDataRow = dtbDataTable.Rows(0)
						End If

					End Using
				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

		Return drwDataRow

	End Function


	''' <summary>
	''' Looks up a single row by MaintenanceOccursID within the caller's transaction. It returns
	''' Nothing when no row has that key.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
  ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceOccursID As Int64) As DataRow
		' This function returns a datarow containing a single record from the table as
		' identified by the value of the primary key field.

		Dim drwDataRow As DataRow = Nothing

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs] WHERE [MaintenanceOccursID] = @MaintenanceOccursID"

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmSQLCommand.Parameters.AddWithValue("@MaintenanceOccursID", lngMaintenanceOccursID)
				Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
					Using dtbDataTable As New DataTable("eaMaintenanceOccurs")
						sdaSQLDataAdapter.Fill(dtbDataTable)

						If dtbDataTable.Rows.Count > 0 Then
							drwDataRow = dtbDataTable.Rows(0)
						End If

					End Using
				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataRow: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

		Return drwDataRow

	End Function

	''' <summary>
	''' Returns every row of the table as a DataTable named eaMaintenanceOccurs, read inside the
	''' caller's transaction. An empty table yields a DataTable with the columns but no rows.
	''' </summary>
	Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction) As DataTable
		' This function returns a datatable containing all rows and colums of the table.

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs]"

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the datatable.
					Dim dtbDataTable As New DataTable("eaMaintenanceOccurs")
					' Fill creates the nine columns from the query result, so the table needs no
					' schema set up beforehand.
					sdaSqlDataAdapter.Fill(dtbDataTable)

					Return dtbDataTable

				End Using

			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns every row of the table, ordered by a column list that GetSafeOrderBy has checked. An
	''' invalid sort string is reported as an ApplicationException before any SQL is sent.
	''' </summary>
	Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction) As DataTable
		' This function returns a datatable containing all rows and colums of the table,
		' sorted by the provided order.

		Try

			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], " & _
				"[MaintenanceOccursDescription], " & _
				"[MaintenanceOccursNoOfDays], " & _
				"[MaintenanceOccursNoOfMonths], " & _
				"[MaintenanceOccursIsActive], " & _
				"[MaintenanceOccursNoOfWeeks], " & _
				"[MaintenanceOccursDayOfTheWeek], " & _
				"[MaintenanceOccursUseMonthMethod1], " & _
				"[MaintenanceOccursTabSelected] " & _
				"FROM [eaMaintenanceOccurs] ORDER BY " & GetSafeOrderBy(strOrderBy)

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaSqlDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the datatable.
					Dim dtbDataTable As New DataTable("eaMaintenanceOccurs")
					sdaSqlDataAdapter.Fill(dtbDataTable)

					Return dtbDataTable

				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns all rows whose columns equal the given parameter values, within the caller's
	''' transaction. Strings are compared with "=", and with no parameters the whole table is
	''' returned.
	''' </summary>
	Friend Shared Overloads Function GetDataTable(ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		' This function returns a datatable containing all rows and colums of the record(s)
		' contained within the table that match the provided parameters exactly.

		Try

			Dim alstParams As New List(Of String)
			Dim strSQL As String = _
				"SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs]"
			Dim spParam As SqlParameter

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				alstParams.Add("[" & spParam.ParameterName.Trim(New [Char]() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			If alstParams.Count > 0 Then
				strSQL += " WHERE " & Join(alstParams.ToArray, " AND ")
			End If

			Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmSQLCommand.Parameters.AddRange(aspParams)
				Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)

					' Fill the datatable.
					Dim dtbDataTable As New DataTable("eaMaintenanceOccurs")
					sdaSQLDataAdapter.Fill(dtbDataTable)

					Return dtbDataTable

				End Using
			End Using

		Catch threx As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceOccurs.GetDataTable: Error retrieving data from table ""eaMaintenanceOccurs"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " Private Methods "

	''' <summary>
	''' Lists the only column names GetSafeOrderBy accepts. The list matches the nine selected
	''' columns, so a column added to the SELECT lists must also be added here before it can be used
	''' for sorting.
	''' </summary>
	Private Shared ReadOnly astrSortColumns() As String = { _
		"MaintenanceOccursID", _
		"MaintenanceOccursDescription", _
		"MaintenanceOccursNoOfDays", _
		"MaintenanceOccursNoOfMonths", _
		"MaintenanceOccursIsActive", _
		"MaintenanceOccursNoOfWeeks", _
		"MaintenanceOccursDayOfTheWeek", _
		"MaintenanceOccursUseMonthMethod1", _
		"MaintenanceOccursTabSelected"}

	''' <summary>
	''' Splits the sort text at commas and checks each piece on its own. Each piece must be exactly
	''' one column name from astrSortColumns, optionally in square brackets, followed by nothing or
	''' by ASC or DESC. Names and keywords are compared without regard to case. Any other piece
	''' throws an ApplicationException, so no unchecked text reaches the ORDER BY clause.
	''' </summary>
	Private Shared Function GetSafeOrderBy(ByVal strOrderBy As String) As String
		' Only columns of this table, each optionally followed by ASC or DESC, may be used
		' to sort the records.

		For Each strItem As String In strOrderBy.Split(","c)
			' A Nothing separator array makes Split break on white space, and RemoveEmptyEntries
			' drops the gaps. For example, " MaintenanceOccursID   desc" yields the two words
			' "MaintenanceOccursID" and "desc".
			Dim astrWords() As String = strItem.Split(CType(Nothing, Char()), StringSplitOptions.RemoveEmptyEntries)

			' A piece fails the check when it has no words, as with an empty string or a trailing
			' comma, or when it has more than two words. It also fails when its first word, with
			' brackets trimmed, is not a listed column, or when its second word is neither ASC nor
			' DESC. For example, "MaintenanceOccursID;" fails because of the semicolon.
			If astrWords.Length < 1 OrElse astrWords.Length > 2 _
			  OrElse Not astrSortColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) _
			  OrElse (astrWords.Length = 2 AndAlso _
			   Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) _
			    OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase))) Then
				Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			End If
		Next

		' The original string is returned unchanged, brackets and spacing included, because every
		' comma-separated piece has passed the check above.
		Return strOrderBy

	End Function

#End Region

End Class
