' Reads rows of the eaMaintenanceAdditional table into a DataSet, deletes rows from it, and
' filters DataTables already in memory. Most Fill and Delete overloads build their WHERE clause
' from the SqlParameter names: each "@Column" becomes "[Column] = @Column", joined with AND, so
' parameter names must match column names. Overloads differ in whether they use the caller's
' connection and transaction or open their own connection from gConnectionString. Every method
' rethrows ThreadAbortException unchanged and wraps any other error in an ApplicationException
' that keeps the original as its inner exception.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Imports ApplicationVariables

Partial Friend NotInheritable Class clseaMaintenanceAdditional


#Region "Methods"
#Region "Fill Methods"

	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "SELECT " & _
				"[MaintenanceAdditionalID], " & _
				"[AdditionalDateTime], " & _
				"[MaintenanceDateTime], " & _
				"[AssetID], " & _
				"[AdditionalNote], " & _
				"[AdditionalGroupID], " & _
				"[AdditionalAction], " & _
				"[AdditionalAssignTo] " & _
				"FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				' The name check must come first, because the column name is taken from the
				' parameter name. Without the leading '@', the built SQL would not refer to the
				' bound parameter.
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Trim strips '@' from both ends of the name, and the bracketed result is used as
				' the column name.
				strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmCommand)
					' If the DataSet already holds an "eaMaintenanceAdditional" table, rows are
					' added to it, or refreshed where a primary key matches, rather than replacing
					' it. Otherwise the table is created.
					sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Same equality filter as Fill, plus an ORDER BY taken from strOrderBy. strOrderBy is
	''' required: Nothing is turned into an empty string, which fails the pattern check and throws.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "SELECT " & _
				"[MaintenanceAdditionalID], " & _
				"[AdditionalDateTime], " & _
				"[MaintenanceDateTime], " & _
				"[AssetID], " & _
				"[AdditionalNote], " & _
				"[AdditionalGroupID], " & _
				"[AdditionalAction], " & _
				"[AdditionalAssignTo] " & _
				"FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			' Only column names, brackets, commas and sort directions are allowed in the ORDER BY clause
			If Not Regex.IsMatch(If(strOrderBy, String.Empty), "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			' The text is appended as-is only after it has passed the check above, since it cannot
			' be bound as a parameter.
			strSQL = strSQL & " ORDER BY " & strOrderBy

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmCommand)
					sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Works like Fill, except that a parameter holding a String is compared with LIKE, so callers
	''' include their own wildcards. For example, a value of "%pump%" matches any value containing
	''' "pump". A parameter whose Value is Nothing or DBNull is not a String, so it gets "=".
	''' </summary>
	Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "SELECT " & _
				"[MaintenanceAdditionalID], " & _
				"[AdditionalDateTime], " & _
				"[MaintenanceDateTime], " & _
				"[AssetID], " & _
				"[AdditionalNote], " & _
				"[AdditionalGroupID], " & _
				"[AdditionalAction], " & _
				"[AdditionalAssignTo] " & _
				"FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' A string parameter in a WHERE clause will use the LIKE operator
				' All other datatypes use the = operator
				If TypeOf spParam.Value Is String Then
					strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmCommand)
					sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Combines FillLike's filter (LIKE for strings, "=" for other types) with FillSort's checked
	''' ORDER BY. strOrderBy must be a non-empty column list.
	''' </summary>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "SELECT " & _
				"[MaintenanceAdditionalID], " & _
				"[AdditionalDateTime], " & _
				"[MaintenanceDateTime], " & _
				"[AssetID], " & _
				"[AdditionalNote], " & _
				"[AdditionalGroupID], " & _
				"[AdditionalAction], " & _
				"[AdditionalAssignTo] " & _
				"FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' A string parameter in a WHERE clause will use the LIKE operator
				' All other datatypes use the = operator
				If TypeOf spParam.Value Is String Then
					strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			' Only column names, brackets, commas and sort directions are allowed in the ORDER BY clause
			If Not Regex.IsMatch(If(strOrderBy, String.Empty), "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
				Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
			End If
			strSQL = strSQL & " ORDER BY " & strOrderBy

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)

				Using sdaAdapter As New SqlDataAdapter(scmCommand)
					sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#Region "Fill Unique Methods"

	''' <summary>
	''' Loads at most the one row whose key equals the given Guid. A key that does not exist adds no
	''' rows, and no error is raised.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid)
		Try
			Dim strSQL As String

			strSQL = "SELECT " & _
				"[MaintenanceAdditionalID], " & _
				"[AdditionalDateTime], " & _
				"[MaintenanceDateTime], " & _
				"[AssetID], " & _
				"[AdditionalNote], " & _
				"[AdditionalGroupID], " & _
				"[AdditionalAction], " & _
				"[AdditionalAssignTo] " & _
				"FROM [eaMaintenanceAdditional] " & _
				"WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddWithValue infers the uniqueidentifier SQL type from the Guid value.
				scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

				Using sdaAdapter As New SqlDataAdapter(scmCommand)
					sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#Region "Delete Methods"

	''' <summary>
	''' Opens its own connection with no transaction, so the delete takes effect as soon as
	''' ExecuteNonQuery returns. If no row has that key, nothing is deleted and no error is raised.
	''' </summary>
	Friend Shared Sub Delete(ByVal guidMaintenanceAdditionalID As Guid)
		Try
			Dim strSQL As String

			strSQL = "DELETE FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"
			' The Using block disposes the connection even when ExecuteNonQuery throws, so the
			' explicit Close is reached only on success.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scmCommand As New SqlCommand(strSQL, scConnection)
					scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

					scmCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Builds the same equality WHERE clause as Fill and runs it on a new, short-lived connection.
	''' With no parameters, there is no WHERE clause and every row in the table is removed.
	''' </summary>
	Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "DELETE FROM [eaMaintenanceAdditional]"

			Using scConnection As New SqlConnection(gConnectionString)
				' The connection is opened before the parameter names are checked. If a name is
				' rejected, the exception leaves the Using block, and the connection is disposed.
				scConnection.Open()

				' Add WHERE clause parameters
				For Each spParam In aspParams
					If spParam.ParameterName.StartsWith("@") = False Then
						Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
					End If
					strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				Next
				If strWhere.Count > 0 Then
					strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
				End If

				Using scmCommand As New SqlCommand(strSQL, scConnection)
					scmCommand.Parameters.AddRange(aspParams)

					scmCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Runs on the caller's connection, which must already be open, and without a transaction. If
	''' that connection has a pending local transaction, SqlCommand refuses to run; use the overload
	''' that takes a transaction instead.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid)
		Try
			Dim strSQL As String

			strSQL = "DELETE FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			Using scmCommand As New SqlCommand(strSQL, scConnection)
				scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

				scmCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Equality-filtered delete on the caller's open connection without a transaction. As with the
	''' other ParamArray overloads, an empty parameter list deletes every row.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "DELETE FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			Using scmCommand As New SqlCommand(strSQL, scConnection)
				scmCommand.Parameters.AddRange(aspParams)

				scmCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Deletes by key inside the caller's transaction, so the row is removed only if the caller
	''' commits, and rolling back restores it.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidMaintenanceAdditionalID As Guid)
		Try
			Dim strSQL As String

			strSQL = "DELETE FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

				scmCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Equality-filtered delete inside the caller's transaction. The WHERE clause is built from the
	''' parameter names exactly as in Fill, and an empty list deletes all rows within that
	''' transaction.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
		Try
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim strWhere As New List(Of String)

			strSQL = "DELETE FROM [eaMaintenanceAdditional]"

			' Add WHERE clause parameters
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If strWhere.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
			End If

			Using scmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scmCommand.Parameters.AddRange(aspParams)

				scmCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.Delete: Error deleting data from table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#Region "Lookup Methods"

	''' <summary>
	''' Filters an in-memory DataTable with a DataTable.Select expression, not SQL, and returns the
	''' first matching row, or Nothing if none match. Column names come from the parameter names
	''' minus their first character, unbracketed. With no parameters, the filter is an empty string,
	''' which selects all rows, so the first row of the table is returned.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim strFilter As New List(Of String)()
		Try

			' Build the filter string
			For Each spParam As SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each type is written as a literal in the expression syntax, because Select
				' cannot bind parameters.
				If TypeOf spParam.Value Is String Then
					' Single quotes are doubled so the value stays one literal. For example,
					' O'Brien becomes 'O''Brien'.
					strFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					' The Boolean is concatenated as the text True or False inside quotes, and the
					' expression engine converts it for comparison with the column.
					strFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					' Formatting with the invariant DateTimeFormat gives the MM/dd/yyyy HH:mm:ss
					' form inside #...#, whatever the thread culture is.
					strFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", (spParam.Value)))
				ElseIf IsNumeric(spParam.Value) Then
					' Invariant number formatting keeps a period as the decimal separator. For
					' example, 2.5 is written as "2.5", never "2,5".
					strFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", (spParam.Value)))
				Else
					' A type not matched above, such as Guid, has no literal form here and is
					' rejected by name.
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next
			Dim drResults As DataRow() = dtTable.Select(String.Join(" AND ", strFilter.ToArray()))
			If drResults Is Nothing OrElse drResults.Length = 0 Then
				Return Nothing
			Else
				Return drResults(0)
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.LookupDataRowFromTable: Error filtering data in table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Uses the same filter building as LookupDataRowFromTable, but returns every matching row in a
	''' new table. If nothing matches, the table has no rows but keeps the source's columns.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim strFilter As New List(Of String)()
		Dim spParam As SqlParameter
		Dim drResults As DataRow()
		Dim drRow As DataRow
		Dim dtResults As DataTable

		Try
			' Initialize return data table with the source table's columns
			dtResults = dtTable.Clone()

			' Build the filter string
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If TypeOf spParam.Value Is String Then
					strFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					strFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					strFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", (spParam.Value)))
				ElseIf IsNumeric(spParam.Value) Then
					strFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", (spParam.Value)))
				Else
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next
			drResults = dtTable.Select(String.Join(" AND ", strFilter.ToArray()))
			If Not drResults Is Nothing Then
				For Each drRow In drResults
					' ImportRow copies the values and row state into dtResults. The source rows
					' stay in dtTable unchanged.
					dtResults.ImportRow(drRow)
				Next
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMaintenanceAdditional.LookupDataTableFromTable: Error filtering data in table ""eaMaintenanceAdditional"": " & ex.Message, ex)
		End Try
		' Reached only when the Try block completes, because every failure above leaves by
		' throwing.
		Return dtResults
	End Function

#End Region

#End Region

End Class
