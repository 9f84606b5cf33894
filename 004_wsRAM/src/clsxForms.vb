' Writes rows to the xForms table through parameterized INSERT and UPDATE statements on SQL
' Server. There are six Insert overloads across two axes: whether the method creates the FormsID
' GUID and returns it, or takes one from the caller; and whether it opens its own connection from
' ApplicationVariables.gConnectionString, uses a caller's open connection, or uses a caller's
' connection and transaction. Two Update overloads follow. One overwrites all eight data columns
' by FormsID. The other builds its SET list from whatever SqlParameter objects the caller passes.
' Every method keeps the same error handling: ThreadAbortException passes through unchanged, and
' any other failure is rethrown as an ApplicationException that names the method and keeps the
' original as its inner exception.
Partial Friend NotInheritable Class clsxForms

#Region "Insert Methods"

	''' <summary>
	''' Inserts a row in the xForms table.  Returns new record identifier.
	''' </summary>
	Friend Shared Function Insert(
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String) As Guid
		' Self-contained variant: it opens and closes its own connection, so the insert commits on
		' its own and cannot join a caller's transaction.
		Try

			Dim strSql As String

			' The column list and the VALUES list must stay in the same order, and each @name must
			' match a parameter added below. A parameter that is referenced but never added makes
			' the server reject the statement.
			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			' The key is generated on the client before the insert. The method can then return it
			' without reading it back from the database, and the value is known even before the
			' row exists.
			Dim guidFormsID As Guid = Guid.NewGuid()

			' The Using blocks dispose the command and the connection even when ExecuteNonQuery
			' throws, so a failed insert does not leave a pooled connection open.
			Using cnExist As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				cnExist.Open()

				Using cmExist As New SqlClient.SqlCommand(strSql, cnExist)
					' FormsID is bound as UniqueIdentifier so the Guid reaches the server as a
					' GUID rather than as text.
					cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

					' A parameter whose Value is Nothing counts as not supplied, and ADO.NET
					' reports it as a missing parameter. That is why each Nothing argument is
					' turned into DBNull.Value, which stores SQL NULL. A zero-length string is not
					' Nothing, so it is stored as-is, not as NULL.
					If strFormsName Is Nothing Then
						cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
					End If

					If strFormsObjectName Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
					End If

					If strFormsObjectProperty Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
					End If

					If strFormsObjectValue Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
					End If

					If strFormsMachineName Is Nothing Then
						cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
					End If

					If strAccessID Is Nothing Then
						cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
					End If

					If strFormsDisplayName Is Nothing Then
						cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
					End If

					If strFormsObjectDisplayName Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
					End If

					' The row count that ExecuteNonQuery returns is discarded. Success here only
					' means the statement did not raise an error.
					cmExist.ExecuteNonQuery()
				End Using

				cnExist.Close()
			End Using

			' Reached only after ExecuteNonQuery returned without throwing, so the returned Guid
			' names a row that was actually inserted.
			Return guidFormsID

		Catch ex As Threading.ThreadAbortException

			' ThreadAbortException is rethrown with its own type before the general handler below
			' can catch it. Wrapping it would hide the abort from callers, and the runtime raises
			' it again at the end of a catch block in any case.
			Throw

		Catch ex As Exception

			' Every other failure, such as a connection error, a constraint violation or a bad
			' parameter, reaches the caller as an ApplicationException. Its message starts with
			' the method name, and the original exception stays available through InnerException.
			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Inserts a row in the xForms table.
	''' </summary>
	Friend Shared Sub Insert(
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		' Same as the first Insert, except that the caller supplies FormsID. The value is written
		' as given, and nothing here checks that it is unused before the insert runs.
		Try

			Dim strSql As String

			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			Using cnExist As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				cnExist.Open()

				Using cmExist As New SqlClient.SqlCommand(strSql, cnExist)
					cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

					If strFormsName Is Nothing Then
						cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
					End If

					If strFormsObjectName Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
					End If

					If strFormsObjectProperty Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
					End If

					If strFormsObjectValue Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
					End If

					If strFormsMachineName Is Nothing Then
						cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
					End If

					If strAccessID Is Nothing Then
						cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
					End If

					If strFormsDisplayName Is Nothing Then
						cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
					End If

					If strFormsObjectDisplayName Is Nothing Then
						cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
					End If

					cmExist.ExecuteNonQuery()
				End Using

				cnExist.Close()
			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Inserts a row in the xForms table.  Returns new record identifier.
	''' </summary>
	Friend Shared Function Insert(
	ByVal scConnection As SqlClient.SqlConnection,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String) As Guid
		' Runs on the caller's connection, which must already be open, because this method neither
		' opens nor closes it. No transaction is attached to the command, so this overload suits a
		' connection with no pending local transaction.
		Try

			Dim strSql As String

			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			Dim guidFormsID As Guid = Guid.NewGuid()

			' Only the command is disposed here. The connection belongs to the caller and stays
			' open after the method returns, whether it succeeds or fails.
			Using cmExist As New SqlClient.SqlCommand(strSql, scConnection)
				cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

				If strFormsName Is Nothing Then
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If

				If strFormsObjectName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If

				If strFormsObjectProperty Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If

				If strFormsObjectValue Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If

				If strFormsMachineName Is Nothing Then
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If

				If strAccessID Is Nothing Then
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If

				If strFormsDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If

				If strFormsObjectDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If

				cmExist.ExecuteNonQuery()
			End Using

			' The key is produced the same way as in the self-contained overload, so callers that
			' share a connection still get the new FormsID back.
			Return guidFormsID

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Inserts a row in the xForms table.
	''' </summary>
	Friend Shared Sub Insert(
	ByVal scConnection As SqlClient.SqlConnection,
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		' Combines a caller-owned open connection with a caller-supplied FormsID. It neither
		' opens, closes nor commits anything, so the caller controls the connection's whole
		' lifetime.
		Try

			Dim strSql As String

			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			' The command is created without a transaction. If the connection has a pending local
			' transaction, the command is rejected at execution, so use the transaction overloads
			' in that case.
			Using cmExist As New SqlClient.SqlCommand(strSql, scConnection)
				cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

				If strFormsName Is Nothing Then
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If

				If strFormsObjectName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If

				If strFormsObjectProperty Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If

				If strFormsObjectValue Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If

				If strFormsMachineName Is Nothing Then
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If

				If strAccessID Is Nothing Then
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If

				If strFormsDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If

				If strFormsObjectDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If

				cmExist.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Inserts a row in the xForms table.  Returns new record identifier.
	''' </summary>
	Friend Shared Function Insert(
	ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String) As Guid
		' Enlists the insert in the caller's transaction, so the row becomes permanent only when
		' the caller commits, and a rollback removes it. The connection and transaction must
		' belong together, and the connection must be open.
		Try

			Dim strSql As String

			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			Dim guidFormsID As Guid = Guid.NewGuid()

			' The transaction is passed into the SqlCommand constructor. SqlClient refuses to run
			' a command on a connection with a pending local transaction unless the command
			' carries that transaction.
			Using cmExist As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

				If strFormsName Is Nothing Then
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If

				If strFormsObjectName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If

				If strFormsObjectProperty Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If

				If strFormsObjectValue Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If

				If strFormsMachineName Is Nothing Then
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If

				If strAccessID Is Nothing Then
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If

				If strFormsDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If

				If strFormsObjectDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If

				cmExist.ExecuteNonQuery()
			End Using

			' The returned Guid refers to a row that is still uncommitted. If the caller rolls the
			' transaction back, the identifier points at nothing.
			Return guidFormsID

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Inserts a row in the xForms table.
	''' </summary>
	Friend Shared Sub Insert(
	ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction,
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		' The transactional insert for a caller-chosen FormsID. It lets several related rows with
		' keys chosen in advance be written and then committed or rolled back together.
		Try

			Dim strSql As String

			strSql = "INSERT INTO [xForms] ([FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], " & _
								"[FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName]) " & _
							 "VALUES (@FormsID, @FormsName, @FormsObjectName, @FormsObjectProperty, " & _
								"@FormsObjectValue, @FormsMachineName, @AccessID, @FormsDisplayName, @FormsObjectDisplayName)"

			' Same enlistment as the other transactional overload. Only the command is disposed,
			' and committing or rolling back is left to the caller.
			Using cmExist As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
				cmExist.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

				If strFormsName Is Nothing Then
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
				End If

				If strFormsObjectName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
				End If

				If strFormsObjectProperty Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
				End If

				If strFormsObjectValue Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
				End If

				If strFormsMachineName Is Nothing Then
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
				End If

				If strAccessID Is Nothing Then
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
				End If

				If strFormsDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
				End If

				If strFormsObjectDisplayName Is Nothing Then
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					cmExist.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
				End If

				cmExist.ExecuteNonQuery()
			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			Throw New ApplicationException("clsxForms.Insert: Error inserting record to table ""xForms"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' Updates a row in the xForms table.
	''' </summary>
	Friend Shared Sub Update(
	ByVal guidFormsID As Guid,
	ByVal strFormsName As String,
	ByVal strFormsObjectName As String,
	ByVal strFormsObjectProperty As String,
	ByVal strFormsObjectValue As String,
	ByVal strFormsMachineName As String,
	ByVal strAccessID As String,
	ByVal strFormsDisplayName As String,
	ByVal strFormsObjectDisplayName As String)
		' Overwrites all eight data columns of the row whose FormsID matches. An argument passed
		' as Nothing sets its column to NULL, so this overload cannot leave a column unchanged;
		' use the ParamArray overload for partial updates.
		Try

			Dim strSql As String

			' FormsID is used only in the WHERE clause and is never changed. If no row has that
			' FormsID, the statement affects zero rows and no error is raised.
			strSql = "UPDATE [xForms] SET " & _
					 "[FormsName] = @FormsName, [FormsObjectName] = @FormsObjectName, [FormsObjectProperty] = @FormsObjectProperty, " & _
					 "[FormsObjectValue] = @FormsObjectValue, [FormsMachineName] = @FormsMachineName, [AccessID] = @AccessID, " & _
					 "[FormsDisplayName] = @FormsDisplayName, [FormsObjectDisplayName] = @FormsObjectDisplayName " & _
					 "WHERE [FormsID] = @FormsID"

			' Runs on its own connection with no transaction, like the first two Insert overloads,
			' so the update commits as soon as it executes.
			Using cnxForms As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				cnxForms.Open()

				Using cmxForms As New SqlClient.SqlCommand(strSql, cnxForms)
					cmxForms.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

					' The Nothing-to-DBNull mapping matches the insert methods, so a column can be
					' cleared to NULL through this overload.
					If strFormsName Is Nothing Then
						cmxForms.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsName", SqlDbType.NVarChar).Value = strFormsName
					End If

					If strFormsObjectName Is Nothing Then
						cmxForms.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsObjectName", SqlDbType.NVarChar).Value = strFormsObjectName
					End If

					If strFormsObjectProperty Is Nothing Then
						cmxForms.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsObjectProperty", SqlDbType.NVarChar).Value = strFormsObjectProperty
					End If

					If strFormsObjectValue Is Nothing Then
						cmxForms.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsObjectValue", SqlDbType.NVarChar).Value = strFormsObjectValue
					End If

					If strFormsMachineName Is Nothing Then
						cmxForms.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsMachineName", SqlDbType.NVarChar).Value = strFormsMachineName
					End If

					If strAccessID Is Nothing Then
						cmxForms.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@AccessID", SqlDbType.NVarChar).Value = strAccessID
					End If

					If strFormsDisplayName Is Nothing Then
						cmxForms.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsDisplayName", SqlDbType.NVarChar).Value = strFormsDisplayName
					End If

					If strFormsObjectDisplayName Is Nothing Then
						cmxForms.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						cmxForms.Parameters.Add("@FormsObjectDisplayName", SqlDbType.NVarChar).Value = strFormsObjectDisplayName
					End If

					' The affected-row count is ignored, so a missing row and a successful update
					' look the same to the caller.
					cmxForms.ExecuteNonQuery()
				End Using

				cnxForms.Close()
			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			' Failures are wrapped the same way as in the inserts, but with the Update method name
			' in the message.
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Updates a row in the xForms table.
	''' </summary>
	Friend Shared Sub Update(ByVal guidFormsID As Guid,
	ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter)

		Dim strSql As String

		' Collects one "[column] = @parameter" fragment per caller parameter. The fragments are
		' joined into the SET clause below.
		Dim lstSets As New System.Collections.Generic.List(Of String)

		Try

			' The column name comes from the parameter name with the leading @ removed. For
			' example, a parameter named "@FormsName" yields "[FormsName] = @FormsName". Each
			' parameter name must therefore be exactly a column name of xForms with @ in front.
			For Each sp As System.Data.SqlClient.SqlParameter In aspParams
				' A name without a leading @ would produce a SET fragment whose right-hand side is
				' not a parameter reference, so such names are rejected before any SQL is built.
				If Not sp.ParameterName.StartsWith("@") Then
					' This throw sits inside the Try, so the catch at the end wraps it. The caller
					' sees "clsxForms.Update: Error updating record in table "xForms": Parameter
					' name missing leading '@'..." with this exception as the inner one.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				End If
				lstSets.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
			Next

			' With two parameters, @FormsName and @AccessID, the statement becomes "UPDATE
			' [xForms] SET [FormsName] = @FormsName, [AccessID] = @AccessID WHERE [FormsID] =
			' @FormsID". With no parameters the SET list is empty, the server rejects the
			' statement, and the error comes back wrapped.
			strSql = "UPDATE [xForms] SET " & String.Join(", ", lstSets.ToArray) & " WHERE [FormsID] = @FormsID"

			Using cnxForms As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				cnxForms.Open()

				Using cmxForms As New SqlClient.SqlCommand(strSql, cnxForms)
					' @FormsID is added by the method itself and feeds only the WHERE clause.
					' Callers pass just the columns they want changed.
					cmxForms.Parameters.Add("@FormsID", SqlDbType.UniqueIdentifier).Value = guidFormsID

					' AddRange adds the caller's own SqlParameter objects, not copies. A
					' SqlParameter can belong to only one parameter collection at a time, so
					' callers need fresh parameter objects for each call. Their types, sizes and
					' values are used exactly as the caller set them; Nothing is not turned into
					' DBNull here.
					cmxForms.Parameters.AddRange(aspParams)

					' Columns whose parameters were not passed keep their current values. This is
					' what lets a partial update differ from the fixed-column overload above.
					cmxForms.ExecuteNonQuery()
				End Using

				cnxForms.Close()
			End Using

		Catch ex As Threading.ThreadAbortException

			Throw

		Catch ex As Exception

			' Includes the '@' check above, so any failure in this method reaches the caller as an
			' ApplicationException prefixed with the method name.
			Throw New ApplicationException("clsxForms.Update: Error updating record in table ""xForms"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

End Class
