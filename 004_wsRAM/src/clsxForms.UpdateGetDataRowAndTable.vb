' Reads and updates rows of the xForms table, binding every value as a SqlParameter and wrapping
' any failure other than ThreadAbortException in an ApplicationException that keeps the original
' as its inner exception. The ParamArray overloads build their SET or WHERE lists from the
' caller's parameter names by dropping the leading "@", so each parameter name must equal a column
' name, and a name without "@" is rejected before anything is sent. The Update overloads run on a
' connection, and optionally a transaction, that the caller supplies, so that connection must
' already be open when ExecuteNonQuery runs. The read methods instead open and close their own
' connection from ApplicationVariables.gConnectionString. The sort methods pass the ORDER BY text
' through ValidateOrderBy before adding it to the SQL, because that clause cannot be bound as a
' parameter.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxForms

#Region "Public Methods"

	''' <summary>
	''' Overwrites every non-key column of the row whose FormsID equals guidFormsID, so each
	''' argument replaces the stored value; a Nothing argument sets the column to NULL rather than
	''' leaving it unchanged. If no row has that FormsID, the statement changes nothing and no error
	''' is raised.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection,
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		Try
			Dim strSQL As String
			strSQL = "UPDATE [xForms] SET " &
			"[FormsName] = @FormsName, " &
			"[FormsObjectName] = @FormsObjectName, " &
			"[FormsObjectProperty] = @FormsObjectProperty, " &
			"[FormsObjectValue] = @FormsObjectValue, " &
			"[FormsMachineName] = @FormsMachineName, " &
			"[AccessID] = @AccessID, " &
			"[FormsDisplayName] = @FormsDisplayName, " &
			"[FormsObjectDisplayName] = @FormsObjectDisplayName " &
			"WHERE [FormsID] = @FormsID"
			' Only the command is disposed at End Using; the connection belongs to the caller and
			' stays open.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID
				' Each Nothing is mapped to DBNull.Value because ADO.NET treats a parameter whose
				' Value is Nothing as not supplied, and the server would then reject the
				' statement.
				If strFormsName Is Nothing Then
					scCommand.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If
				If strFormsObjectName Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If
				If strFormsObjectProperty Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If
				If strFormsObjectValue Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If
				If strFormsMachineName Is Nothing Then
					scCommand.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If
				If strAccessID Is Nothing Then
					scCommand.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If
				If strFormsDisplayName Is Nothing Then
					scCommand.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If
				If strFormsObjectDisplayName Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If
				' The rows-affected count is discarded, so callers cannot tell an update from a
				' miss.
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown as is so it is not disguised as a data error; every other
			' exception is wrapped below with the method name prefixed.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)
		End Try
	End Sub

	'''<summary>Updates xForms in the database using parameter names to determine the fields to update.</summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection,
	ByVal guidFormsID As Guid,
	ByVal ParamArray aspParams() As SqlParameter)
		' Updates only the columns named by the parameters. For example, @FormsName and @AccessID
		' produce "UPDATE [xForms] SET [FormsName] = @FormsName, [AccessID] = @AccessID WHERE
		' [FormsID] = @FormsID". With no parameters the SET list is empty, the server rejects the
		' statement, and the error comes back as ApplicationException.
		Dim strSQL As String
		Dim aFields As New List(Of String)
		Try
			For Each paramCurrent As SqlParameter In aspParams
				' This exception is thrown inside the Try, so the general Catch wraps it again and
				' the caller sees it under the "clsxForms.Update" prefix.
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				' The column name is the parameter name with leading "@" characters removed,
				' placed in square brackets, so the caller's spelling decides which column is
				' written.
				aFields.Add("[" & paramCurrent.ParameterName.TrimStart("@"c) & "] = " & paramCurrent.ParameterName)
			Next
			strSQL = "UPDATE [xForms] SET " & String.Join(", ", aFields.ToArray) & " WHERE [FormsID] = @FormsID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID
				' The caller's own SqlParameter objects are attached, so the types, sizes and
				' values the caller set are what reach the server.
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Same full-row overwrite as the overload without a transaction, but the command runs inside
	''' stTransaction. Committing or rolling back is left to the caller.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection,
	ByVal stTransaction As SqlTransaction,
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		Try
			Dim strSQL As String
			strSQL = "UPDATE [xForms] SET " &
			"[FormsName] = @FormsName, " &
			"[FormsObjectName] = @FormsObjectName, " &
			"[FormsObjectProperty] = @FormsObjectProperty, " &
			"[FormsObjectValue] = @FormsObjectValue, " &
			"[FormsMachineName] = @FormsMachineName, " &
			"[AccessID] = @AccessID, " &
			"[FormsDisplayName] = @FormsDisplayName, " &
			"[FormsObjectDisplayName] = @FormsObjectDisplayName " &
			"WHERE [FormsID] = @FormsID"
			' ADO.NET requires a command on a connection with a pending transaction to name that
			' transaction, which is why it is passed here.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID
				If strFormsName Is Nothing Then
					scCommand.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If
				If strFormsObjectName Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If
				If strFormsObjectProperty Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If
				If strFormsObjectValue Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If
				If strFormsMachineName Is Nothing Then
					scCommand.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If
				If strAccessID Is Nothing Then
					scCommand.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If
				If strFormsDisplayName Is Nothing Then
					scCommand.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If
				If strFormsObjectDisplayName Is Nothing Then
					scCommand.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)
		End Try
	End Sub

	'''<summary>Updates xForms in the database using parameter names to determine the fields to update.</summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection,
	ByVal stTransaction As SqlTransaction,
	ByVal guidFormsID As Guid,
	ByVal ParamArray aspParams() As SqlParameter)
		' Transactional form of the name-driven update; the SET list is built the same way, so the
		' same naming rules and empty-list behaviour apply.
		Dim strSQL As String
		Dim aFields As New List(Of String)
		Try
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				aFields.Add("[" & paramCurrent.ParameterName.TrimStart("@"c) & "] = " & paramCurrent.ParameterName)
			Next
			strSQL = "UPDATE [xForms] SET " & String.Join(", ", aFields.ToArray) & " WHERE [FormsID] = @FormsID"
			' The command joins the caller's transaction, so the change becomes permanent only
			' when the caller commits.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Returns the first row of the unfiltered table in whatever order the server returns rows, or
	''' Nothing when the table is empty.
	''' </summary>
	Friend Shared Function GetDataRow() As clsDrxForms
		Dim drData As clsDrxForms = Nothing
		Try
			Dim strSQL As String
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			' This connection is opened separately from any caller connection, so it reads outside
			' any transaction the caller holds open.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using daData As New SqlDataAdapter(scCommand)
						Using dtData As New clsDtxForms
							daData.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								' The row is cast to the typed row class and remains attached to
								' the clsDtxForms it was filled into.
								drData = CType(dtData.Rows(0), clsDrxForms)
							End If
						End Using
					End Using
				End Using
				' Close is explicit here, though disposing the connection at End Using would also
				' close it.
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As clsDrxForms
		Dim drData As clsDrxForms = Nothing
		Try
			Dim strSQL As String
			Dim aFields As New List(Of String)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				' Trim removes "@" from both ends of the name, whereas Update uses TrimStart. A
				' parameter whose Value is DBNull yields "= NULL", which under SQL's default null
				' rules matches no row.
				aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] = " & paramCurrent.ParameterName)
			Next
			If aFields.Count > 0 Then strSQL &= " WHERE " & Join(aFields.ToArray, " AND ")
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using daData As New SqlDataAdapter(scCommand)
						Using dtData As New clsDtxForms
							daData.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = CType(dtData.Rows(0), clsDrxForms)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As clsDrxForms
		Dim drData As clsDrxForms = Nothing
		Try
			Dim strSQL As String
			Dim aFields As New List(Of String)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				' Only a value that is actually a String takes the LIKE branch; Guid, numeric,
				' DBNull or Nothing values fall through to equality.
				If TypeOf paramCurrent.Value Is String Then
					aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] LIKE " & paramCurrent.ParameterName)
				Else
					aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] = " & paramCurrent.ParameterName)
				End If
			Next
			If aFields.Count > 0 Then strSQL &= " WHERE " & Join(aFields.ToArray, " AND ")
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using daData As New SqlDataAdapter(scCommand)
						Using dtData As New clsDtxForms
							daData.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = CType(dtData.Rows(0), clsDrxForms)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	''' <summary>
	''' Looks up by FormsID and returns the first matching row, or Nothing when no row has that ID.
	''' </summary>
	Friend Shared Function GetDataRow(
				ByVal guidFormsID As Guid) As clsDrxForms
		Dim drData As clsDrxForms = Nothing
		Try
			Dim strSQL As String
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers the SQL type from the Guid, which gives
					' UniqueIdentifier, the same type the Update methods set explicitly.
					scCommand.Parameters.AddWithValue("@FormsID", guidFormsID)
					Using daData As New SqlDataAdapter(scCommand)
						Using dtData As New clsDtxForms
							daData.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								drData = CType(dtData.Rows(0), clsDrxForms)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataRow: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return drData
	End Function

	''' <summary>
	''' Returns every row. The result is an empty table, not Nothing, when xForms has no rows, and
	''' the caller owns and must dispose the table.
	''' </summary>
	Friend Shared Function GetDataTable() As clsDtxForms
		Dim dtData As clsDtxForms
		Try
			Dim strSQL As String
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using daData As New SqlDataAdapter(scCommand)
						' The table is created inside the Try; on failure the method throws before
						' Return, so an unassigned dtData is never returned.
						dtData = New clsDtxForms
						daData.Fill(dtData)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return dtData
	End Function

	''' <summary>
	''' Returns all rows ordered by strOrderBy, for example "FormsName DESC, [AccessID]". The text
	''' is validated first and then concatenated into the SQL.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDtxForms
		Dim dtData As clsDtxForms
		Try
			Dim strSQL As String
			' Validation happens before the SQL is built, so a rejected clause never reaches the
			' server; its exception is wrapped under the GetDataTable prefix.
			ValidateOrderBy(strOrderBy)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] ORDER BY " & strOrderBy
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using daData As New SqlDataAdapter(scCommand)
						dtData = New clsDtxForms
						daData.Fill(dtData)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return dtData
	End Function

	''' <summary>
	''' Returns all rows matching every parameter by equality, using the same AND-joined WHERE
	''' clause as the filtered GetDataRow. An empty parameter list returns the whole table.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As clsDtxForms
		Dim dtData As clsDtxForms
		Try
			Dim strSQL As String
			Dim aFields As New List(Of String)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] = " & paramCurrent.ParameterName)
			Next
			If aFields.Count > 0 Then strSQL &= " WHERE " & Join(aFields.ToArray, " AND ")
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using daData As New SqlDataAdapter(scCommand)
						dtData = New clsDtxForms
						daData.Fill(dtData)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return dtData
	End Function

	''' <summary>
	''' Combines the equality filter with a validated ORDER BY. The WHERE clause is appended first
	''' because SQL requires WHERE to come before ORDER BY.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDtxForms
		Dim dtData As clsDtxForms
		Try
			Dim strSQL As String
			Dim aFields As New List(Of String)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] = " & paramCurrent.ParameterName)
			Next
			If aFields.Count > 0 Then strSQL &= " WHERE " & Join(aFields.ToArray, " AND ")
			' This runs after the filter names are checked, so a bad parameter name is reported
			' before a bad sort clause.
			ValidateOrderBy(strOrderBy)
			strSQL &= " ORDER BY " & strOrderBy
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using daData As New SqlDataAdapter(scCommand)
						dtData = New clsDtxForms
						daData.Fill(dtData)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return dtData
	End Function

	''' <summary>
	''' Returns every matching row, using LIKE for String values and equality for everything else,
	''' as in GetDataRowLike.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDtxForms
		Dim dtData As clsDtxForms
		Try
			Dim strSQL As String
			Dim aFields As New List(Of String)
			strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
			For Each paramCurrent As SqlParameter In aspParams
				If Not paramCurrent.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & paramCurrent.ParameterName)
				' As in GetDataRowLike, DBNull and Nothing values are not strings and so get "=".
				If TypeOf paramCurrent.Value Is String Then
					aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] LIKE " & paramCurrent.ParameterName)
				Else
					aFields.Add("[" & paramCurrent.ParameterName.Trim("@"c) & "] = " & paramCurrent.ParameterName)
				End If
			Next
			If aFields.Count > 0 Then strSQL &= " WHERE " & Join(aFields.ToArray, " AND ")
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using daData As New SqlDataAdapter(scCommand)
						dtData = New clsDtxForms
						daData.Fill(dtData)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxForms.GetDataTable: Error retrieving data from table ""xForms"": " & ex.Message, ex)
		End Try
		Return dtData
	End Function

#End Region

	'''<summary>Allows only column names, optionally bracketed or qualified, each with an optional ASC or DESC.</summary>
	Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)
		' A column is either a bracketed name that contains no brackets, such as [AccessID], or a
		' run of word characters and dots, such as xForms.FormsName. Each column may be followed
		' by whitespace and then ASC or DESC, with whitespace allowed around it. The check is on
		' shape only, so a well-formed but unknown column passes here and fails on the server.
		Dim strColumn As String = "\s*(\[[^\[\]]+\]|[\w.]+)(\s+(ASC|DESC))?\s*"
		' Nothing is tested first because Regex.IsMatch throws on a null input, and OrElse skips
		' the match. The anchors force the whole string to be a comma-separated list of one or
		' more columns, so an empty string fails, as does "FormsName, 1+1", because "+" fits
		' neither column form. IgnoreCase also lets "asc" and "desc" pass.
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^" & strColumn & "(," & strColumn & ")*$", RegexOptions.IgnoreCase) Then
			Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
		End If
	End Sub

End Class
