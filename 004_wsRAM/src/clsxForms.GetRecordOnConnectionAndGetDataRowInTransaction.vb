' Reads rows of the [xForms] table through query builders that all select the same nine columns
' and differ only in filter, sort and result shape. The result is a typed data set (clsDsxForms),
' a typed table (clsDtxForms) or a single typed row (clsDrxForms). A filter is either one FormsID
' Guid bound to @FormsID, or a ParamArray of SqlParameter objects whose names, without the leading
' '@', become column names joined with AND; the Like variants compare String values with LIKE.
' Every sort string first passes CheckOrderBy. Overloads taking a SqlTransaction run inside it,
' and every failure other than ThreadAbortException is rethrown as an ApplicationException holding
' the original.
Option Explicit On
Option Strict On
Imports Valtatia.ExFunctions
Imports Valtatia.ExCommandArgs
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsxForms

#Region " Sort Order "

	''' <summary>
	''' Allow-list for CheckOrderBy. It mirrors the nine selected columns, so a column added to the
	''' SELECT lists can only be sorted on once it is also added here.
	''' </summary>
	Private Shared ReadOnly astrOrderByColumns() As String = { _
		"FormsID", _
		"FormsName", _
		"FormsObjectName", _
		"FormsObjectProperty", _
		"FormsObjectValue", _
		"FormsMachineName", _
		"AccessID", _
		"FormsDisplayName", _
		"FormsObjectDisplayName"}

	' Accepts only columns of [xForms], each with an optional ASC or DESC
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
		' Nothing, empty or all-blank input is rejected before splitting, because every caller
		' appends the result straight after "ORDER BY ".
		If strOrderBy Is Nothing OrElse strOrderBy.Trim.Length = 0 Then
			Throw New ApplicationException("Invalid sort order: (none)")
		End If

		Dim strTerm As String
		' Each comma-separated term is checked on its own. Example: "FormsName DESC, [AccessID]"
		' gives "FormsName DESC" (column plus direction) and " [AccessID]" (trimmed, then
		' unbracketed to AccessID), and both pass. A trailing comma leaves an empty term with zero
		' words, which fails.
		For Each strTerm In strOrderBy.Split(","c)
			Dim astrWords() As String = strTerm.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
			' A term holds a column alone or a column and a direction, so "FormsName DESC NULLS"
			' (three words) is rejected. Runs of spaces count as one separator because empty
			' entries are dropped.
			Dim blnValid As Boolean = astrWords.Length >= 1 AndAlso astrWords.Length <= 2

			If blnValid Then
				Dim strColumn As String = astrWords(0)
				' One pair of square brackets is stripped, so FormsName and [FormsName] both match
				' the list; "[]" becomes an empty name, which is not listed.
				If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length >= 2 Then
					strColumn = strColumn.Substring(1, strColumn.Length - 2)
				End If
				' The match is ordinal and case-insensitive, so formsname passes. A name with a
				' table or schema prefix is not in the list and fails.
				blnValid = astrOrderByColumns.Contains(strColumn, StringComparer.OrdinalIgnoreCase)
			End If

			' Only ASC or DESC, in any letter case, may follow the column.
			If blnValid AndAlso astrWords.Length = 2 Then
				blnValid = String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) _
					OrElse String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)
			End If

			' The message repeats the whole input, not just the failing term. Callers invoke this
			' inside their Try block, so the exception reaches their own callers wrapped once
			' more.
			If Not blnValid Then
				Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			End If
		Next

		' The input is returned unchanged once every term passed, brackets, spacing and case
		' included, so the text that runs is exactly the text that was checked.
		Return strOrderBy
	End Function

#End Region

#Region " GetDataSet "

	''' <summary>
	''' Loads the rows whose FormsID equals guidFormsID, sorted by the checked strOrderBy, into a
	''' new typed data set. No transaction is passed, so SqlClient refuses to run this on a
	''' connection that has a pending local transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort( _
					ByVal strOrderBy As String, _
					ByVal scConnection As SqlConnection, _
					ByVal guidFormsID As System.Guid _
				) As clsDsxForms

		Dim clsDsxForms As clsDsxForms
		Try
			' CheckOrderBy runs while this string is built, so an invalid sort throws before any
			' command exists.
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"WHERE [FormsID] = @FormsID " & _
			"ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSelect, scConnection)
				' AddWithValue infers the type from the Guid, which gives a uniqueidentifier
				' parameter.
				cmdSelect.Parameters.AddWithValue("@FormsID", guidFormsID)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					clsDsxForms = New clsDsxForms
					' Fill opens scConnection if it is closed and closes it again afterwards; an
					' open connection is left open. The name xForms sends the rows into the data
					' set's table of that name rather than a default "Table".
					adpSelect.Fill(clsDsxForms, "xForms")

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			' ThreadAbortException is rethrown as it is, so the general handler below does not
			' wrap it.
			Throw
		Catch exp As Exception
			' Every other failure, including a rejected sort string or parameter name, becomes an
			' ApplicationException. Its message names the method and the table and appends the
			' original message, and the original is kept as InnerException.
			Throw New ApplicationException( _
				"clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		' Reached only after Fill succeeded, because every Catch path throws. The set is therefore
		' never Nothing here, but it may hold zero rows.
		Return clsDsxForms
	End Function


	''' <summary>
	''' Same query and result as GetDataSetSort without ORDER BY, so the server decides the row
	''' order; no transaction is taken.
	''' </summary>
	Friend Shared Function GetRecord( _
					ByVal scConnection As SqlConnection, _
					ByVal guidFormsID As System.Guid _
				) As clsDsxForms

		Dim clsDsxForms As clsDsxForms
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"WHERE [FormsID] = @FormsID"

			Using cmdSelect As New SqlCommand(strSelect, scConnection)
				cmdSelect.Parameters.AddWithValue("@FormsID", guidFormsID)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					clsDsxForms = New clsDsxForms
					adpSelect.Fill(clsDsxForms, "xForms")

				End Using    ' adpSelect
			End Using    ' cmdSelect
		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDsxForms
	End Function

	Friend Shared Function GetRecord( _
					ByVal scConnection As SqlConnection, _
					ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
										) As clsDsxForms

		Dim clsDsxForms As clsDsxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				' Each name must start with '@' because the same name is used as the placeholder
				' in the SQL text. The check runs before any SQL is sent, and its exception is
				' wrapped by the Catch below.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim removes '@' from both ends, so "@@AccessID" also yields [AccessID]. The
				' rest of the name must be an actual column of the table for the query to run.
				arlWhere.Add( _
					 "[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
					 & "] = " & spParam.ParameterName)
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				' Join is the Visual Basic string function. Conditions are combined only with AND,
				' so a row must satisfy every parameter.
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection)
				' The caller's own SqlParameter objects are attached with their values and types;
				' where SqlDbType was not set, it is inferred from Value.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDsxForms = New clsDsxForms
					adpSelect.Fill(clsDsxForms, "xForms")

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDsxForms
	End Function

	Friend Shared Function GetRecordLike( _
					ByVal scConnection As SqlConnection, _
					ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
										) As clsDsxForms

		Dim clsDsxForms As clsDsxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The test looks at the runtime type of Value, so Guid, numbers and DBNull.Value
				' take the equality branch.
				If TypeOf spParam.Value Is String Then
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] LIKE " & spParam.ParameterName)
				Else
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] = " & spParam.ParameterName)
				End If
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDsxForms = New clsDsxForms
					adpSelect.Fill(clsDsxForms, "xForms")

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDsxForms
	End Function

#End Region

#Region " GetDataRow "

	''' <summary>
	''' Returns the first row of the whole table, read inside stTransaction, or Nothing when the
	''' table is empty. There is no ORDER BY, so the server decides which row comes first.
	''' </summary>
	Friend Shared Function GetDataRow( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction _
									) As clsDrxForms

		Dim clsDrxForms As clsDrxForms = Nothing
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				' stTransaction must belong to scConnection, because SqlClient rejects a command
				' whose transaction comes from another connection.
				Using adpSelect As New SqlDataAdapter(cmdSelect)
					Using clsDtxForms As New clsDtxForms
						' Filling the typed table makes each row a clsDrxForms, and that is what
						' lets the DirectCast below succeed.
						adpSelect.Fill(clsDtxForms)

						' Return Values
						If clsDtxForms.Rows.Count > 0 Then
							' Only the first row is kept; any further matches are read and then
							' dropped.
							clsDrxForms = DirectCast(clsDtxForms.Rows(0), clsDrxForms)
						End If

					End Using    ' clsDtxForms
				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDrxForms
	End Function

	Friend Shared Function GetDataRow( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction, _
					ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
									) As clsDrxForms

		Dim clsDrxForms As clsDrxForms = Nothing
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				arlWhere.Add( _
					 "[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
					 & "] = " & spParam.ParameterName)
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)
					Using clsDtxForms As New clsDtxForms
						adpSelect.Fill(clsDtxForms)

						' Return Values
						If clsDtxForms.Rows.Count > 0 Then
							clsDrxForms = DirectCast(clsDtxForms.Rows(0), clsDrxForms)
						End If

					End Using    ' clsDtxForms
				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDrxForms
	End Function

	''' <summary>
	''' Returns the first row that matches a filter in which String values are compared with LIKE
	''' and other values with '='. A pattern such as "%Name%" can match many rows; only the first is
	''' kept.
	''' </summary>
	Friend Shared Function GetDataRowLike( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction, _
					ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
									) As clsDrxForms

		Dim clsDrxForms As clsDrxForms = Nothing
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] LIKE " & spParam.ParameterName)
				Else
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] = " & spParam.ParameterName)
				End If
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)
					Using clsDtxForms As New clsDtxForms
						adpSelect.Fill(clsDtxForms)

						' Return Values
						If clsDtxForms.Rows.Count > 0 Then
							clsDrxForms = DirectCast(clsDtxForms.Rows(0), clsDrxForms)
						End If

					End Using    ' clsDtxForms
				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDrxForms
	End Function

	''' <summary>
	''' Looks up a row by FormsID inside stTransaction. Nothing means that no row has that FormsID.
	''' </summary>
	Friend Shared Function GetDataRow( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction, _
					ByVal guidFormsID As System.Guid _
				) As clsDrxForms

		Dim clsDrxForms As clsDrxForms = Nothing
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"WHERE [FormsID] = @FormsID"

			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@FormsID", guidFormsID)
				Using adpSelect As New SqlDataAdapter(cmdSelect)
					Using clsDtxForms As New clsDtxForms
						adpSelect.Fill(clsDtxForms)

						' Return Values
						If clsDtxForms.Rows.Count > 0 Then
							clsDrxForms = DirectCast(clsDtxForms.Rows(0), clsDrxForms)
						End If

					End Using    ' clsDtxForms
				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDrxForms
	End Function

#End Region

#Region " GetDataTable "

	''' <summary>
	''' Reads every row of [xForms] into a new typed table inside stTransaction. An empty table
	''' gives a table with zero rows, never Nothing.
	''' </summary>
	Friend Shared Function GetDataTable( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction _
				) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					' Fill without a table name loads the result into this typed table, matching
					' the result columns to the table's columns by name.
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function

	''' <summary>
	''' Same as the two-argument GetDataTable with the checked sort appended; for example,
	''' "FormsName, FormsID DESC" ends the query with "ORDER BY FormsName, FormsID DESC".
	''' </summary>
	Friend Shared Function GetDataTableSort( _
					ByVal strOrderBy As String, _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction _
				) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"ORDER BY " & CheckOrderBy(strOrderBy)

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function

	''' <summary>
	''' Returns all rows that equal every parameter, read inside stTransaction. With an empty
	''' ParamArray this returns the whole table, like the two-argument overload.
	''' </summary>
	Friend Shared Function GetDataTable( _
					 ByVal scConnection As SqlConnection, _
					 ByVal stTransaction As SqlTransaction, _
					 ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
				   ) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				arlWhere.Add( _
					 "[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
					 & "] = " & spParam.ParameterName)
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function

	''' <summary>
	''' Combines the ParamArray equality filter with a checked sort, inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTableSort( _
						ByVal strOrderBy As String, _
						ByVal scConnection As SqlConnection, _
						ByVal stTransaction As SqlTransaction, _
						ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
					) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				arlWhere.Add( _
					 "[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
					 & "] = " & spParam.ParameterName)
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				' WHERE must come before the ORDER BY appended next. With no parameters the query
				' goes straight from FROM [xForms] to ORDER BY.
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Sort Results
			strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				' The parameters are attached only after CheckOrderBy has passed, so a rejected
				' sort leaves the caller's parameters unattached.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function


	''' <summary>
	''' Table form of GetDataRowLike: it returns every matching row, not just the first, using the
	''' same mix of LIKE and equality.
	''' </summary>
	Friend Shared Function GetDataTableLike( _
					 ByVal scConnection As SqlConnection, _
					 ByVal stTransaction As SqlTransaction, _
					 ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
				   ) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Example: @FormsName = "Ma%" (String) and @AccessID = 3 (Integer) give "WHERE
				' [FormsName] LIKE @FormsName AND [AccessID] = @AccessID".
				If TypeOf spParam.Value Is String Then
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] LIKE " & spParam.ParameterName)
				Else
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] = " & spParam.ParameterName)
				End If
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function

	''' <summary>
	''' Applies the LIKE/equality filter and a checked sort. The sort is checked after the WHERE
	''' text is built but before any command is created.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort( _
							   ByVal strOrderBy As String, _
							   ByVal scConnection As SqlConnection, _
							   ByVal stTransaction As SqlTransaction, _
							   ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
						   ) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim arlWhere As New List(Of String)

			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms]"

			' Build Where Clause
			Dim spParam As SqlParameter
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException( _
						"Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] LIKE " & spParam.ParameterName)
				Else
					arlWhere.Add( _
						"[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
						& "] = " & spParam.ParameterName)
				End If
			Next

			' Add Where Clause
			If arlWhere.Count > 0 Then
				strSelect &= " WHERE " & Join(arlWhere.ToArray, " AND ")
			End If

			' Sort Results
			strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

			' Run Query
			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				' Reached only after CheckOrderBy passed, so a bad sort string never attaches the
				' caller's parameters to a command.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function


	''' <summary>
	''' Returns the rows with the given FormsID inside stTransaction, as a table instead of the
	''' single row that GetDataRow returns; no match gives an empty table.
	''' </summary>
	Friend Shared Function GetDataTable( _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction, _
					ByVal guidFormsID As System.Guid _
				) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"WHERE [FormsID] = @FormsID"

			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@FormsID", guidFormsID)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		Return clsDtxForms
	End Function

	''' <summary>
	''' Applies the FormsID filter and a checked sort inside stTransaction. The call chooses among
	''' the GetDataTableSort overloads by argument types: no filter, a ParamArray filter, or this
	''' Guid.
	''' </summary>
	Friend Shared Function GetDataTableSort( _
					ByVal strOrderBy As String, _
					ByVal scConnection As SqlConnection, _
					ByVal stTransaction As SqlTransaction, _
					ByVal guidFormsID As System.Guid _
				) As clsDtxForms

		Dim clsDtxForms As clsDtxForms
		Try
			Dim strSelect As String = _
				"SELECT " & _
				"[FormsID], " & _
				"[FormsName], " & _
				"[FormsObjectName], " & _
				"[FormsObjectProperty], " & _
				"[FormsObjectValue], " & _
				"[FormsMachineName], " & _
				"[AccessID], " & _
				"[FormsDisplayName], " & _
				"[FormsObjectDisplayName] " & _
			"FROM [xForms] " & _
			"WHERE [FormsID] = @FormsID " & _
			"ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSelect, scConnection, stTransaction)
				' Only @FormsID is bound, because the ORDER BY text holds column names and
				' directions but no placeholders.
				cmdSelect.Parameters.AddWithValue("@FormsID", guidFormsID)
				Using adpSelect As New SqlDataAdapter(cmdSelect)

					' Return Values
					clsDtxForms = New clsDtxForms
					adpSelect.Fill(clsDtxForms)

				End Using    ' adpSelect
			End Using    ' cmdSelect

		Catch exp As System.Threading.ThreadAbortException
			Throw
		Catch exp As Exception
			Throw New ApplicationException( _
				"clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & exp.Message, exp)
		End Try

		' As in the other table methods, the Using blocks disposed only the command and the
		' adapter, so the filled table is returned to the caller intact.
		Return clsDtxForms
	End Function

#End Region

End Class
