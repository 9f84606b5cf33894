Imports System.Data.SqlClient

''' <summary>
''' A NotInheritable class with only Shared members and no fields, so calls share no state; the only
''' outside input is the connection string, read again on each self-connecting call.
''' </summary>
Friend NotInheritable Class clsaImportLinkField

	''' <summary>
	''' Generated Code for Insert. 
	''' </summary>
	Friend Shared Function Insert(ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String) As Guid

		' Everything inside the Try shares one error policy. A failure while opening, binding or
		' executing comes back as an ApplicationException whose message starts with
		' "clsaImportLinkField.Insert", and the original exception is kept as InnerException.
		Try

			' The column list and the VALUES list must keep the same order and the same four
			' parameter names that the Add calls below bind. If a name here is renamed without
			' renaming its Add call, SQL Server reports an undeclared variable when the statement
			' runs.
			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"
			' The key is created on the client before any database work, so the value returned at
			' the end is exactly the one written. If the insert fails, the Guid is lost with the
			' exception and no row carries it.
			Dim guidImportLinkFieldID As Guid = Guid.NewGuid()

			' This overload owns its connection, built from the shared connection string for this
			' one statement. The insert therefore commits on its own and cannot join a caller's
			' transaction; the overloads that take stTransaction exist for that.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				' Open must come before ExecuteNonQuery, which throws on a closed connection. A
				' bad connection string or an unreachable server fails here and is wrapped like
				' any other error.
				scConnection.Open()

				' The parameters below use explicit SqlDbType values, so the key travels as
				' uniqueidentifier and the three texts as nvarchar whatever .NET type inference
				' would pick. Only a Nothing argument becomes DBNull.Value, and so SQL NULL; every
				' other string is sent unchanged.
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' ImportLinkFieldID - uniqueidentifier
					scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

					' ImportLinkFieldType - nvarchar
					If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

					' ImportLinkFieldCyrofen - nvarchar
					If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

					' ImportLinkFieldExcel - nvarchar
					If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

					' The affected-row count returned here is ignored. A duplicate key or a
					' constraint violation raises a SqlException instead, and the handlers below
					' wrap it.
					scCommand.ExecuteNonQuery()
				End Using

				' Closes the connection before the Using block ends. The block's Dispose still
				' runs on the error path, so the connection is released even when ExecuteNonQuery
				' throws.
				scConnection.Close()
			End Using

			' Returns the client-generated key so the caller can pass it later to Update, Delete
			' or the primary-key readers of this class without reading the row back.
			Return guidImportLinkFieldID

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException is caught first so it escapes unwrapped; otherwise the general
			' handler below would turn an abort into an ApplicationException.
			Throw

		Catch ex As System.Exception
			' Example: a key violation surfaces as "clsaImportLinkField.Insert: Error inserting
			' record to table "aImportLinkField": " followed by the SqlException text, and that
			' SqlException is available as InnerException.
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for Insert with ID. 
	''' </summary>
	Friend Shared Sub Insert(ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' Same error policy and the same message prefix as the generating Insert, so a logged
		' message does not show which Insert overload failed.
		Try

			' Same statement as the other Insert overloads; only the source of @ImportLinkFieldID
			' differs, because here the caller chooses the key.
			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"

			' The caller's Guid is written as given, with no prior check for an existing row. If
			' ImportLinkFieldID carries a unique or primary key constraint, reusing a Guid fails
			' at execution and is wrapped below.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				' Opened per call, so this insert is its own unit of work and is committed as soon
				' as ExecuteNonQuery returns.
				scConnection.Open()

				' Binding matches the generating overload: the supplied key as uniqueidentifier
				' and each text either as itself or, when Nothing, as DBNull.Value.
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' ImportLinkFieldID - uniqueidentifier
					scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

					' ImportLinkFieldType - nvarchar
					If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

					' ImportLinkFieldCyrofen - nvarchar
					If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

					' ImportLinkFieldExcel - nvarchar
					If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

					' Nothing is returned; the only signal of success is that no exception is
					' raised.
					scCommand.ExecuteNonQuery()
				End Using

				' Explicit Close ahead of the Using block's Dispose; either one hands the
				' connection back to the SqlClient pool.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Failures from this overload carry the same "clsaImportLinkField.Insert" label as the
			' others, with the SqlException kept as InnerException.
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Generated Code for Insert. 
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String) As Guid

		' This overload and the later connection-taking ones neither open nor close scConnection,
		' so the caller controls its lifetime. The caller must open it first, because
		' ExecuteNonQuery throws on a closed connection.
		Try

			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"
			' The key is generated locally, as in the self-connecting overload, so a caller making
			' several inserts on one connection gets one new Guid per call.
			Dim guidImportLinkFieldID As Guid = Guid.NewGuid()

			' No transaction is attached. If the caller's connection has a pending local
			' SqlTransaction, SqlClient refuses to run a command without it, so such callers need
			' the overload that takes stTransaction.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' Takes effect at once on the caller's connection, outside any transaction, so a
				' later failure in the caller's own code does not undo this row.
				scCommand.ExecuteNonQuery()
			End Using

			' Reached only after ExecuteNonQuery succeeds. An exception skips this line, so no
			' Guid is handed out for a failed insert.
			Return guidImportLinkFieldID

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' The wrapper hides which overload failed but keeps the SqlException as InnerException
			' for diagnosis.
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for Insert with ID. 
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' The barest Insert form, with a caller-chosen key on a caller-owned connection: it only
		' binds the four values and executes.
		Try

			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"

			' Only the command is disposed at the end of this block; scConnection stays open for
			' the caller's next statement.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' A successful INSERT always writes one row, so failure is reported only through
				' the exception path below.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Insert. 
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String) As Guid

		' The transactional overloads pass stTransaction to the SqlCommand constructor. The
		' transaction must belong to scConnection, otherwise SqlClient throws when the command
		' runs.
		Try

			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"
			' If the caller later rolls back stTransaction, the row disappears but the Guid
			' returned below is already in the caller's hands. After a rollback that key refers to
			' no row.
			Dim guidImportLinkFieldID As Guid = Guid.NewGuid()

			' Enlisting the command makes this insert commit or roll back together with the
			' caller's other statements on the same transaction. This method never commits or
			' rolls back by itself.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' Before commit, the new row is visible to later commands on the same transaction,
				' for example the GetDataRow overload that takes the same stTransaction.
				scCommand.ExecuteNonQuery()
			End Using

			' The key is returned before the caller's commit decides whether the row becomes
			' permanent.
			Return guidImportLinkFieldID

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' A failure here does not roll back stTransaction. The caller decides, from the
			' wrapped exception, whether to roll back or continue.
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for Insert with ID. 
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' Transactional insert with a caller-chosen key, which lets the caller fix the Guid before
		' the statement runs inside its transaction.
		Try

			Const strSQL As String = "INSERT INTO [aImportLinkField] ([ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel]) VALUES (@ImportLinkFieldID, @ImportLinkFieldType, @ImportLinkFieldCyrofen, @ImportLinkFieldExcel)"

			' Binds to the caller's connection and transaction, so the statement fails if
			' stTransaction has already been committed or rolled back.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' The row stays uncommitted until the caller commits stTransaction; a rollback
				' removes it.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Wrapped with the same Insert label as the other five Insert overloads.
			Throw New ApplicationException("clsaImportLinkField.Insert: Error inserting record to table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Generated Code for Update. 
	''' </summary>
	Friend Shared Sub Update(ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' Full-row update: all three text columns are overwritten. A Nothing argument therefore
		' clears its column to NULL rather than leaving it unchanged; the ParamArray overload
		' changes only the columns passed.
		Try

			' The WHERE on ImportLinkFieldID limits the change to rows with that key. The key
			' column is not in the SET list, so this update cannot change a row's ID.
			Const strSQL As String = "UPDATE [aImportLinkField] SET [ImportLinkFieldType] = @ImportLinkFieldType, [ImportLinkFieldCyrofen] = @ImportLinkFieldCyrofen, [ImportLinkFieldExcel] = @ImportLinkFieldExcel WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' Own connection for one statement, as in the self-connecting Insert; the update is
			' committed as soon as it runs.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				' Binds the key plus the three texts. Nothing maps to DBNull.Value exactly as in
				' Insert, so the two methods write NULLs the same way.
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' ImportLinkFieldID - uniqueidentifier
					scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

					' ImportLinkFieldType - nvarchar
					If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

					' ImportLinkFieldCyrofen - nvarchar
					If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

					' ImportLinkFieldExcel - nvarchar
					If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
					 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

					' The affected-row count is discarded. An ID that matches no row completes
					' without error and changes nothing, so a caller that needs to know must check
					' first with a primary-key reader.
					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Update failures carry the "clsaImportLinkField.Update" prefix, shared by the full
			' and partial overloads.
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Update using variable number of parameters. 
	''' </summary>
	Friend Shared Sub Update(ByVal guidImportLinkFieldID As Guid, ByVal ParamArray aspParams() As SqlParameter)

		' strSQL cannot be a Const here because the SET list depends on which parameters the
		' caller passes.
		Dim strSQL As String
		' Collects one "[Column] = @Column" fragment per caller parameter, in the order the
		' parameters were passed.
		Dim astrSetStatements As New List(Of String)

		' The name check below throws inside this Try, so a bad name reaches the caller wrapped:
		' "clsaImportLinkField.Update: Error updating record in table ...: Parameter name missing
		' leading '@'. Parameter: X".
		Try

			For Each spParam As SqlParameter In aspParams
				' Each ParameterName serves as both the SQL parameter marker and the target
				' column, so a name without '@' is rejected before any SQL is built.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Example: a parameter named "@ImportLinkFieldExcel" yields
				' "[ImportLinkFieldExcel] = @ImportLinkFieldExcel". TrimStart removes only leading
				' '@' characters. A column name the table lacks is reported by the server when the
				' statement runs.
				astrSetStatements.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Example with @ImportLinkFieldType and @ImportLinkFieldExcel: "UPDATE
			' [aImportLinkField] SET [ImportLinkFieldType] = @ImportLinkFieldType,
			' [ImportLinkFieldExcel] = @ImportLinkFieldExcel WHERE [ImportLinkFieldID] =
			' @ImportLinkFieldID". With no parameters the SET list is empty, the server rejects
			' the statement, and the result is the wrapped exception.
			strSQL = "UPDATE [aImportLinkField] SET " & String.Join(", ", astrSetStatements.ToArray) & " WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' The connection is opened only after the SQL text is complete, so a bad parameter
			' name fails without touching the database.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' ImportLinkFieldID - uniqueidentifier
					scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

					' The caller's SqlParameter objects themselves are added, not copies, so each
					' keeps its own SqlDbType, size and Value. To write NULL, pass DBNull.Value as
					' the Value. A SqlParameter can sit in only one parameter collection at a
					' time.
					scCommand.Parameters.AddRange(aspParams)
					' As in the full update, an ID with no matching row changes zero rows and
					' raises nothing.
					scCommand.ExecuteNonQuery()

				End Using

				' Explicit Close before Dispose, matching the other self-connecting writers.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Errors from building the SET list and from execution share this one Update label.
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Generated Code for Update. 
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' The caller's connection must already be open, because ExecuteNonQuery does not open it.
		Try

			' Same full-row statement as the self-connecting Update, so every text column is
			' rewritten, including to NULL for Nothing arguments.
			Const strSQL As String = "UPDATE [aImportLinkField] SET [ImportLinkFieldType] = @ImportLinkFieldType, [ImportLinkFieldCyrofen] = @ImportLinkFieldCyrofen, [ImportLinkFieldExcel] = @ImportLinkFieldExcel WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' No transaction is attached. If scConnection has a pending local transaction, this
			' command is refused and the stTransaction overload is needed.
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' Takes effect at once on the caller's connection; an ID matching no row is a
				' silent no-op.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' The connection is not closed on failure; it stays open and remains the caller's to
			' manage.
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Update using variable number of parameters. 
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid, ByVal ParamArray aspParams() As SqlParameter)

		' Same dynamic SET construction as the self-connecting partial update; only the connection
		' source differs.
		Dim strSQL As String
		Dim astrSetStatements As New List(Of String)

		Try

			' Each parameter is validated and turned into a SET fragment before any command
			' exists, so one bad name aborts the whole update.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Example: "@ImportLinkFieldCyrofen" becomes "[ImportLinkFieldCyrofen] =
				' @ImportLinkFieldCyrofen"; the columns not passed keep their stored values.
				astrSetStatements.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' The key comparison is appended after the SET list and bound separately from
			' aspParams.
			strSQL = "UPDATE [aImportLinkField] SET " & String.Join(", ", astrSetStatements.ToArray) & " WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' The order of parameters in the collection does not matter, because SqlClient
				' binds by name, so the key added first and the caller's parameters added after
				' line up with their markers.
				scCommand.Parameters.AddRange(aspParams)
				' Runs on the caller's open connection without a transaction, and the affected-row
				' count is ignored.
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Update. 
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid, ByVal strImportLinkFieldType As String, ByVal strImportLinkFieldCyrofen As String, ByVal strImportLinkFieldExcel As String)

		' Full-row update enlisted in stTransaction; the transaction must belong to scConnection.
		Try

			Const strSQL As String = "UPDATE [aImportLinkField] SET [ImportLinkFieldType] = @ImportLinkFieldType, [ImportLinkFieldCyrofen] = @ImportLinkFieldCyrofen, [ImportLinkFieldExcel] = @ImportLinkFieldExcel WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' Passing the transaction in the constructor lets this update join the caller's unit
			' of work; commit and rollback stay with the caller.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' ImportLinkFieldType - nvarchar
				If strImportLinkFieldType Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldType", SqlDbType.NVarChar).Value = strImportLinkFieldType

				' ImportLinkFieldCyrofen - nvarchar
				If strImportLinkFieldCyrofen Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldCyrofen", SqlDbType.NVarChar).Value = strImportLinkFieldCyrofen

				' ImportLinkFieldExcel - nvarchar
				If strImportLinkFieldExcel Is Nothing Then scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = DBNull.Value _
				 Else scCommand.Parameters.Add("@ImportLinkFieldExcel", SqlDbType.NVarChar).Value = strImportLinkFieldExcel

				' Until commit, the new values are visible only through commands on the same
				' transaction, and a rollback restores the old ones.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Wrapping does not touch stTransaction; it is still pending when the exception
			' reaches the caller.
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Update using variable number of parameters. 
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid, ByVal ParamArray aspParams() As SqlParameter)

		' Partial update inside the caller's transaction: only the columns named by aspParams
		' change.
		Dim strSQL As String
		Dim astrSetStatements As New List(Of String)

		Try

			' Validation happens before the command is created, so a bad name leaves the
			' transaction untouched by this call.
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				astrSetStatements.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Same statement shape as the other partial updates; with an empty aspParams the SET
			' list is empty and the server rejects it.
			strSQL = "UPDATE [aImportLinkField] SET " & String.Join(", ", astrSetStatements.ToArray) & " WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' The command joins the caller's connection and transaction, and this method never
			' commits.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' ImportLinkFieldID - uniqueidentifier
				scCommand.Parameters.Add("@ImportLinkFieldID", SqlDbType.UniqueIdentifier).Value = guidImportLinkFieldID

				' Caller parameters are attached after the key and matched by name, not by
				' position.
				scCommand.Parameters.AddRange(aspParams)
				' A zero-row result, for an unknown ID, is not reported and does not affect the
				' transaction.
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.Update: Error updating record in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for GetDataRow. 
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow

		' Assigning Nothing to the function name up front makes Nothing the result when the table
		' is empty, because no other line assigns it in that case.
		GetDataRow = Nothing

		Try

			' No WHERE and no ORDER BY, so the whole table is read and SQL Server decides which
			' row comes first.
			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' Self-connecting read: a fresh connection per call, so repeated calls each open and
			' close one.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using scAdapter As New SqlDataAdapter(scCommand)
						' The DataTable carries the table's name, so the returned row's
						' Table.TableName reads "aImportLinkField".
						Using dtTable As New DataTable("aImportLinkField")
							' Fill loads every row even though only the first is kept, so the work
							' grows with the table's size.
							scAdapter.Fill(dtTable)
							' An empty table leaves Rows.Count at 0 and the result Nothing;
							' callers must test for Nothing before reading columns.
							If dtTable.Rows.Count > 0 Then
								' Columns are read by name, as in row("ImportLinkFieldExcel"); a
								' NULL column arrives as DBNull.Value, not Nothing.
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Read failures carry the "clsaImportLinkField.GetDataRow" prefix.
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Starts as Nothing, so no match, or an empty table, yields Nothing without an exception.
		GetDataRow = Nothing

		Try

			' These locals are declared inside the Try, so a failure while building the WHERE
			' clause is caught by the handlers below.
			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			' The base SELECT names all four columns explicitly, so the returned row has exactly
			' these columns whatever else the table holds.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' Each caller parameter becomes one equality test; the parameter's Value supplies the
			' value, bound by SqlClient rather than pasted into the SQL text.
			For Each spParam In aspParams
				' Without the leading '@' the name could not act as a parameter marker, so the
				' method throws before contacting the server.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Example: New SqlParameter("@ImportLinkFieldType", "X") yields
				' "[ImportLinkFieldType] = @ImportLinkFieldType". Trim removes '@' characters from
				' both ends of the name.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' With no parameters no WHERE is added, and the query reads the whole table like the
			' parameterless GetDataRow.
			If astrWhereStatements.Count > 0 Then
				' Two parameters give "... WHERE [ImportLinkFieldType] = @ImportLinkFieldType AND
				' [ImportLinkFieldExcel] = @ImportLinkFieldExcel", so every condition must match.
				' VB's Join takes the array first and the separator second, the reverse of
				' String.Join.
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The parameters must be attached before Fill, which is what executes the
					' command.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("aImportLinkField")
							scAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then
								' When several rows match, which one is first is not fixed,
								' because the query has no ORDER BY.
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using

				' Explicit Close before the Using block releases the connection.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' A name-check failure and a SQL failure both arrive under this one GetDataRow label.
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' The Like variant keeps the same Nothing-on-no-match contract as GetDataRow.
		GetDataRowLike = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The choice is made per parameter from the runtime type of Value. Only a String
				' Value gets LIKE; numbers, Guids, DBNull and Nothing get "=". A string without
				' wildcards thus matches like an equality test, while "%" or "_" inside it act as
				' wildcards.
				If TypeOf (spParam.Value) Is String Then
					' Example: "@ImportLinkFieldExcel" with Value "Col%" yields
					' "[ImportLinkFieldExcel] LIKE @ImportLinkFieldExcel", matching values that
					' start with "Col". The caller writes the wildcards; none are added here.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' A DBNull Value also lands here and yields a "= NULL" comparison. Under SQL
					' Server's default ANSI_NULLS setting that matches no row, so rows with NULL
					' in that column are not returned.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			' As in the exact-match variant, an empty aspParams means no WHERE clause and the
			' first row of the whole table.
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's parameters keep their own SqlDbType; a String Value with no
					' explicit type is sent as nvarchar by SqlClient's inference.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("aImportLinkField")
							scAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then
								' The first row Fill produced is returned; the order among several
								' matches is unspecified.
								GetDataRowLike = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Failures from this Like method are reported under the GetDataRow label, the same as
			' the exact-match overloads.
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataRow by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal guidImportLinkFieldID As Guid) As DataRow

		' Defaults to Nothing, so an ID with no row gives Nothing rather than an exception.
		GetDataRow = Nothing

		Try

			' Fixed text, since only the key value varies, which is bound as @ImportLinkFieldID.
			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' AddWithValue infers uniqueidentifier from the Guid, matching the type Insert
					' and Update bind explicitly.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("aImportLinkField")
							scAdapter.Fill(dtTable)
							' If ImportLinkFieldID is unique, at most one row can come back, and
							' the Count test separates "found" from "missing".
							If dtTable.Rows.Count > 0 Then
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Reported under the same GetDataRow label as the other row readers.
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable. 
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable

		' Unlike the row readers, the table readers do not preset a result; every success path
		' assigns a new DataTable, and failures throw.
		Try

			' Reads all rows without order.
			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using scAdapter As New SqlDataAdapter(scCommand)
						' The DataTable is created inside the Using blocks but assigned to the
						' function name, so it outlives them and is returned to the caller. The
						' command and adapter are disposed; the table is not.
						GetDataTable = New DataTable("aImportLinkField")
						' Fill builds the four columns from the result schema even when no rows
						' come back, so an empty source gives an empty table with columns, never
						' Nothing.
						scAdapter.Fill(GetDataTable)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' The "GetDataTable" label is shared by every DataTable reader, including the Sort and
			' Like variants.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		' Sorted read of the whole table; strOrderBy is required, because BuildOrderBy throws for
		' an empty value.
		Try

			Dim strSQL As String

			' The caller's sort text never reaches SQL as written. BuildOrderBy rebuilds it from
			' the four known column names and throws for anything else, inside this Try. Example:
			' "ImportLinkFieldType desc" gives "... ORDER BY [ImportLinkFieldType] DESC".
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using scAdapter As New SqlDataAdapter(scCommand)
						' The table receives rows in the requested order, and that order holds in
						' the returned Rows collection.
						GetDataTableSort = New DataTable("aImportLinkField")
						scAdapter.Fill(GetDataTableSort)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' A rejected sort string surfaces as "clsaImportLinkField.GetDataTable: Error
			' retrieving data ...: Invalid ORDER BY column: X" or a similar BuildOrderBy message.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Returns every row that satisfies all the caller's equality conditions, or an empty table
		' when none do.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' Each parameter is checked and turned into "[Column] = @Column" in caller order.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The column name in brackets comes straight from the parameter name with '@'
				' trimmed off both ends.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' Zero parameters skip the WHERE clause, so the result is the whole table, the same as
			' GetDataTable().
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's SqlParameter objects join this command's collection, so the
					' same objects cannot be in another command's collection at the same time.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("aImportLinkField")
						' The rows come in whatever order SQL Server returns them, because there
						' is no ORDER BY.
						scAdapter.Fill(GetDataTable)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Name-check and query failures share the GetDataTable label.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Filter and sort combined: the WHERE clause from aspParams, then the ORDER BY from
		' strOrderBy.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact matches only; the Like variants are the ones that switch to LIKE for
				' strings.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' No parameters means no WHERE, so the result is the whole table sorted.
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' Appended after the WHERE clause, as SQL requires. BuildOrderBy runs after the
			' parameter loop, so a bad parameter name is reported before a bad sort string.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Only aspParams are attached; the ORDER BY text is built entirely from fixed
					' column names and needs no parameters.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("aImportLinkField")
						' The table arrives sorted by the validated columns.
						scAdapter.Fill(GetDataTableSort)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Sort and filter errors share the GetDataTable label.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Returns every matching row, using LIKE for string-valued parameters and "=" for all
		' others.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' The runtime type of Value decides the operator, so the same column can be
				' compared with LIKE or "=" depending on what the caller puts in Value.
				If TypeOf (spParam.Value) Is String Then
					' Example: "@ImportLinkFieldType" with Value "%Date%" matches any type
					' containing "Date"; the caller supplies the wildcards.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' A non-string Value, including DBNull, uses "="; a DBNull comparison matches
					' no rows under the default ANSI_NULLS setting.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			' Conditions are AND-joined, so every LIKE and equality test must hold for a row to be
			' returned.
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's parameters are bound by name to the markers the loop wrote.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTableLike = New DataTable("aImportLinkField")
						' An empty match gives a table with columns and zero rows.
						scAdapter.Fill(GetDataTableLike)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Reported under the GetDataTable label rather than GetDataTableLike.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-capable filter plus validated sort in one query.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Same operator choice as GetDataTableLike: String Value gives LIKE, anything else
				' gives "=".
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The ORDER BY is appended after the WHERE clause; an empty or invalid sort string
			' throws even when the filters are valid.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTableLikeSort = New DataTable("aImportLinkField")
						' Rows arrive in the requested order.
						scAdapter.Fill(GetDataTableLikeSort)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Wrapped under the GetDataTable label.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal guidImportLinkFieldID As Guid) As DataTable

		' Primary-key read that returns a table instead of a row, so the caller gets an empty
		' table, not Nothing, for an unknown ID.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The Guid binds as uniqueidentifier through AddWithValue's type inference.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("aImportLinkField")
						' If the key is unique the table holds zero or one row; callers test
						' Rows.Count.
						scAdapter.Fill(GetDataTable)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Same GetDataTable label as the other table readers.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable by Primary Key and Sort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidImportLinkFieldID As Guid) As DataTable

		' Sorted primary-key read. With a unique key there is at most one row, but the sort string
		' is still required and validated.
		Try

			Dim strSQL As String

			' BuildOrderBy is called while the text is built, before any connection opens, so an
			' invalid sort throws without contacting the server.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The key is bound after the text is complete; the ORDER BY contains no
					' parameter markers.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("aImportLinkField")
						' Fills the table named "aImportLinkField", the same shape as the other
						' table readers.
						scAdapter.Fill(GetDataTableSort)
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Wrapped under the GetDataTable label.
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet. 
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet

		' Returns the whole table wrapped in a new DataSet instead of a bare DataTable.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using scAdapter As New SqlDataAdapter(scCommand)
						' A new DataSet per call, so callers never share result objects between
						' calls.
						GetDataSet = New DataSet()
						' Fill with a table name creates a DataTable of that name inside the set;
						' callers reach it as Tables("aImportLinkField") or Tables(0). An empty
						' source still yields that table, with columns and no rows.
						scAdapter.Fill(GetDataSet, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' DataSet readers report under the "GetDataSet" label, including their Sort and Like
			' variants.
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

		' Sorted whole-table read returned inside a DataSet.
		Try

			Dim strSQL As String

			' The sort text is validated and rebuilt by BuildOrderBy, as in GetDataTableSort.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						' The set's only table is named "aImportLinkField" and holds the rows in
						' sorted order.
						scAdapter.Fill(GetDataSetSort, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered read returned inside a DataSet.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Same "[Column] = @Column" rule as the DataTable readers; the name minus '@' must
				' be a real column of the table.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				' Multiple parameters are AND-joined; with none, the whole table is returned.
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Parameters are attached before Fill executes the command.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New DataSet()
						scAdapter.Fill(GetDataSet, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Wrapped under the GetDataSet label.
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality filter plus validated sort, returned inside a DataSet.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The same per-parameter equality fragment as the other exact-match readers.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' ORDER BY follows WHERE; a Nothing or blank strOrderBy throws "ORDER BY clause is
			' empty." from BuildOrderBy.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						' The DataSet's single table holds the filtered rows in sorted order.
						scAdapter.Fill(GetDataSetSort, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable filter returned inside a DataSet.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String values compare with LIKE and others with "=", decided from each
				' parameter's runtime Value.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			' Zero parameters give the whole table; several are AND-joined.
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLike = New DataSet()
						' Even with no matches the set contains the "aImportLinkField" table, with
						' zero rows.
						scAdapter.Fill(GetDataSetLike, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable filter plus validated sort, returned inside a DataSet.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Operator choice follows the Value type, as in the other Like readers.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The sort is validated after the filter is built; either failure is wrapped under the
			' GetDataSet label.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLikeSort = New DataSet()
						' The sorted, filtered rows land in the set's "aImportLinkField" table.
						scAdapter.Fill(GetDataSetLikeSort, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal guidImportLinkFieldID As Guid) As DataSet

		' Primary-key read returned inside a DataSet; an unknown ID gives a set whose table has no
		' rows.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The key binds as uniqueidentifier through AddWithValue.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New DataSet()
						' The result table is found by name or as Tables(0), as in the other
						' DataSet readers.
						scAdapter.Fill(GetDataSet, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataSetSort. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Sorted primary-key read in a DataSet. The sort string must still be valid even though a
		' unique key yields at most one row.
		Try

			Dim strSQL As String

			' An invalid sort throws from BuildOrderBy before the connection is opened.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID ORDER BY " & BuildOrderBy(strOrderBy)

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						' Same DataSet shape as GetDataSet(guid).
						scAdapter.Fill(GetDataSetSort, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetRecord by Primary Key. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal guidImportLinkFieldID As Guid) As DataSet

		' Same query and result shape as GetDataSet(guid); only the error label differs, reading
		' "GetRecord".
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)

					' The key binds by name, and the single WHERE condition selects rows with this
					' ID.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

					Using scAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New DataSet()
						' Fills the set's "aImportLinkField" table; no row for the ID means an
						' empty table, not Nothing.
						scAdapter.Fill(GetRecord, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Failures here carry the "clsaImportLinkField.GetRecord" prefix.
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered read with the same result as GetDataSet(ParamArray), under the
		' GetRecord error label.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each parameter name minus '@' becomes the column it filters.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				' With no parameters the full table is returned.
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Parameters are attached by reference and bound by name.
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New DataSet()
						scAdapter.Fill(GetRecord, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND, using LIKE for strings. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable variant of GetRecord; string Values use LIKE, others "=".
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' The operator depends on the runtime Value type, so a caller can pass a string
				' pattern and a non-string value together.
				If TypeOf (spParam.Value) Is String Then
					' Example: Value "X%" for "@ImportLinkFieldCyrofen" matches values starting
					' with "X".
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using scAdapter As New SqlDataAdapter(scCommand)
						GetRecordLike = New DataSet()
						' Results go into the set's "aImportLinkField" table.
						scAdapter.Fill(GetRecordLike, "aImportLinkField")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function


	' ##################################################
	' ### Overloaded methods with scConnection param ###
	' ################################################## 	

	''' <summary>
	''' Generated Code for GetDataRow. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

		' Same first-row read as the self-connecting GetDataRow, but on the caller's connection,
		' which is neither opened nor closed here.
		GetDataRow = Nothing

		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"


			' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, and
			' leaves an open one open. These read overloads therefore accept either state, unlike
			' the writers, which need an open connection for ExecuteNonQuery.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Return leaves through the Using blocks, disposing them. When no row
							' is found, control falls out of the Try and the earlier Nothing
							' assignment becomes the result.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' The caller's connection is left as it was; the failure arrives under the GetDataRow
			' label.
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Filtered first-row read on the caller's connection; Nothing when nothing matches.
		GetDataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' Names are validated before a command exists, so a bad name never reaches the
			' connection.
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each caller parameter becomes "[Column] = @Column"; the column is the name with
				' '@' trimmed.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' An empty aspParams returns the first row of the whole table.
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' No transaction is attached. On a connection with a pending local transaction
				' this command is refused; the stTransaction overload covers that case.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Returns the first row Fill produced; the order among several matches
							' is unspecified.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' LIKE-capable first-row read on the caller's connection.
		GetDataRowLike = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' String Values get LIKE; everything else, including DBNull, gets "=".
				If TypeOf (spParam.Value) Is String Then
					' Example: "@ImportLinkFieldExcel" with Value "%x" matches values ending in
					' "x".
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' The first match is returned; Nothing when there is none.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataRow by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataRow

		' Primary-key row read on the caller's connection; Nothing for an unknown ID.
		GetDataRow = Nothing

		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Bound as uniqueidentifier through AddWithValue's type inference.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' At most one row is expected if the key is unique; the first is
							' returned.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		' Whole-table read on the caller's connection.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using scAdapter As New SqlDataAdapter(scCommand)
					' The new table is assigned to the function name, so it survives the disposal
					' of the command and adapter.
					GetDataTable = New DataTable("aImportLinkField")
					' Works on a closed or open scConnection, because Fill handles opening and
					' closing when needed.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

		' Sorted whole-table read on the caller's connection. The sort string is its first
		' parameter, ahead of the connection.
		Try

			Dim strSQL As String

			' BuildOrderBy validates strOrderBy; an invalid column or direction throws before the
			' command is created.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' The rows arrive in the requested order.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality-filtered table read on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The '@' is trimmed off the name to form the bracketed column reference.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The caller's parameters are added to this command, so they cannot be in another
				' command's collection at the same time.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("aImportLinkField")
					' An empty result gives an empty table with columns.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality filter plus sort on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment, as in the self-connecting version.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The ORDER BY comes after WHERE and is built only from whitelisted column names.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' The rows arrive filtered and sorted.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-capable table read on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' LIKE is chosen only when Value is a String at run time.
				If TypeOf (spParam.Value) Is String Then
					' Caller-supplied wildcards decide the match; a plain string behaves like
					' equality.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("aImportLinkField")
					' The table has zero rows when nothing matches.
					scAdapter.Fill(GetDataTableLike)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-capable filter plus sort on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' The same per-parameter operator choice as the other Like readers.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The sort is validated after the filter; either failure is wrapped under the
			' GetDataTable label.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("aImportLinkField")
					scAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataTable

		' Primary-key table read on the caller's connection; an unknown ID gives an empty table.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("aImportLinkField")
					' Fill opens the connection if it is closed and restores that state
					' afterwards.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable by Primary Key and Sort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataTable

		' Sorted primary-key table read on the caller's connection.
		Try

			Dim strSQL As String

			' Key condition first, then the validated ORDER BY; a bad sort throws before the
			' command exists.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' With a unique key the table holds at most one row.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

		' Whole-table read into a new DataSet on the caller's connection.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' Creates the set's "aImportLinkField" table, present even when empty.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

		' Sorted whole-table read into a DataSet on the caller's connection.
		Try

			Dim strSQL As String

			' The sort text passes through BuildOrderBy, which accepts only the four column names
			' with an optional ASC or DESC.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					' The set's table holds the rows in sorted order.
					scAdapter.Fill(GetDataSetSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered DataSet read on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' One equality fragment per parameter, AND-joined below.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The caller's parameters are attached by reference and bound by name.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' The set's table has zero rows when nothing matches.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality filter plus sort, as a DataSet, on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment for each parameter.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The ORDER BY is appended last; a Nothing or blank sort string throws.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					' Filtered and sorted rows fill the set's table.
					scAdapter.Fill(GetDataSetSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable DataSet read on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String Values compare with LIKE; all others with "=".
				If TypeOf (spParam.Value) Is String Then
					' The caller supplies wildcards such as "%" in Value; nothing is added here.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet()
					' The set contains the "aImportLinkField" table even when empty.
					scAdapter.Fill(GetDataSetLike, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable filter plus sort, as a DataSet, on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Operator choice follows each parameter's runtime Value type.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The sort is validated after the WHERE clause is built.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet()
					' Results fill the set's single table in sorted order.
					scAdapter.Fill(GetDataSetLikeSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Primary-key DataSet read on the caller's connection.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' An unknown ID gives a set whose table has no rows.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	'''	Generated Code for GetDataSet by Primary Key and Sort. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Sorted primary-key DataSet read on the caller's connection.
		Try

			Dim strSQL As String

			' BuildOrderBy runs while the text is built, so an invalid sort fails before anything
			' executes.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection)

				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					' At most one row for a unique key, in a set whose table is named
					' "aImportLinkField".
					scAdapter.Fill(GetDataSetSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetRecord by Primary Key. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Same as GetDataSet(scConnection, guid) apart from the GetRecord error label.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					' Fills the set's "aImportLinkField" table.
					scAdapter.Fill(GetRecord, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered GetRecord on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each parameter name minus '@' selects the column it filters.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Parameters are attached by reference, bound by name.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					scAdapter.Fill(GetRecord, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND, using LIKE for strings. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable GetRecord on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String Values use LIKE and the rest "=".
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet()
					' Results go into the set's "aImportLinkField" table.
					scAdapter.Fill(GetRecordLike, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function


	' ##################################################
	' ### Overloaded methods with stTransaction param ##
	' ################################################## 	

	''' <summary>
	''' Generated Code for GetDataRow. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

		' The transactional reads run inside the caller's SqlTransaction, so they see rows
		' inserted or changed earlier in the same transaction even before commit.
		GetDataRow = Nothing

		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"


			' The transaction must belong to scConnection; a mismatch makes SqlClient throw when
			' Fill executes the command.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Returns the first row, or falls through to Nothing on an empty
							' table.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Filtered first-row read inside the caller's transaction.
		GetDataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment per parameter, AND-joined below.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			' Joins the caller's connection and transaction, which a connection with a pending
			' local transaction requires.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' The first match is returned; with several matches which one is first
							' is unspecified.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataRow using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' LIKE-capable first-row read inside the caller's transaction.
		GetDataRowLike = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' String Values use LIKE and others "=", as in every Like reader.
				If TypeOf (spParam.Value) Is String Then
					' Caller wildcards in Value decide what matches.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' Nothing is the result when no row matches.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataRow by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid) As DataRow

		' Primary-key row read inside the transaction; it sees an uncommitted insert made earlier
		' with the same stTransaction.
		GetDataRow = Nothing

		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("aImportLinkField")
						scAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							' The single row for the key, or Nothing.
							Return dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataRow: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' Whole-table read inside the caller's transaction.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' The command is enlisted so it runs on a connection that has a pending transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("aImportLinkField")
					' The table arrives with columns even when it has zero rows.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' Sorted whole-table read inside the transaction.
		Try

			Dim strSQL As String

			' The sort is rebuilt by BuildOrderBy; invalid input throws before the command is
			' created.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' Rows in the requested order.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality-filtered table read inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' One "[Column] = @Column" fragment per parameter.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			' Enlisted in stTransaction, so the read reflects the transaction's own uncommitted
			' changes.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("aImportLinkField")
					' An empty match gives an empty table.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality filter plus sort inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment per parameter.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The ORDER BY follows the WHERE clause and uses only whitelisted columns.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' Filtered, sorted rows.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-capable table read inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' The runtime Value type chooses between LIKE and "=".
				If TypeOf (spParam.Value) Is String Then
					' A String Value such as "A%" matches by pattern.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("aImportLinkField")
					' The table has zero rows when nothing matches.
					scAdapter.Fill(GetDataTableLike)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTableSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-capable filter plus sort inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Same operator rule as the other Like readers.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The sort is validated after the filter; both failures share the GetDataTable label.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("aImportLinkField")
					' Rows arrive filtered and sorted.
					scAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataTable by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid) As DataTable

		' Primary-key table read inside the transaction.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("aImportLinkField")
					' Zero or one row for a unique key.
					scAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetDataTable by Primary Key and Sort. 
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid) As DataTable

		' Sorted primary-key table read inside the transaction.
		Try

			Dim strSQL As String

			' An invalid sort throws from BuildOrderBy before execution.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("aImportLinkField")
					' At most one row for a unique key.
					scAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataTable: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' Whole-table DataSet read inside the transaction.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			' Enlisting lets the read run on the caller's transactional connection.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' Creates the set's "aImportLinkField" table.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' Sorted whole-table DataSet read inside the transaction.
		Try

			Dim strSQL As String

			' The sort text is validated and rebuilt before use.
			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					' The set's table holds the rows in sorted order.
					scAdapter.Fill(GetDataSetSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered DataSet read inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment per parameter.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The caller's parameters are attached and bound by name.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' The set's table has zero rows when nothing matches.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters. 
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality filter plus sort, as a DataSet, inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Exact-match fragment per parameter.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' ORDER BY after WHERE; the sort string is required.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					' Filtered and sorted rows fill the set's table.
					scAdapter.Fill(GetDataSetSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable DataSet read inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String Values compare with LIKE, others with "=".
				If TypeOf (spParam.Value) Is String Then
					' The caller writes any wildcards into Value.
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet()
					' The set holds the table even when it is empty.
					scAdapter.Fill(GetDataSetLike, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSetSort using variable number of parameters combined by AND, using LIKE for strings. 
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable filter plus sort, as a DataSet, inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' Operator choice follows the runtime Value type.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If
			' The sort is validated after the filter.
			strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet()
					' Results fill the set's single table in sorted order.
					scAdapter.Fill(GetDataSetLikeSort, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetDataSet by Primary Key. 
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Primary-key DataSet read inside the transaction.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					' An unknown ID gives an empty table inside the set.
					scAdapter.Fill(GetDataSet, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetDataSet: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function
 
	''' <summary>
	''' Generated Code for GetRecord by Primary Key. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid) As DataSet

		' Same as the transactional GetDataSet by key apart from the GetRecord error label.
		Try

			Const strSQL As String = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' The key binds as uniqueidentifier.
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)

				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					' Fills the set's "aImportLinkField" table.
					scAdapter.Fill(GetRecord, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered GetRecord inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each parameter name minus '@' names the column it filters.
				astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Parameters are attached by reference and bound by name.
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					scAdapter.Fill(GetRecord, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for GetRecord using variable number of parameters combined by AND, using LIKE for strings. 
	'''	Added Get Prefix to the function name to prevent errors when user 
	'''	used existing column name to primary key that is not unique.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-capable GetRecord inside the transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim astrWhereStatements As New List(Of String)

			strSQL = "SELECT [ImportLinkFieldID], [ImportLinkFieldType], [ImportLinkFieldCyrofen], [ImportLinkFieldExcel] FROM [aImportLinkField]"

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' String Values use LIKE and the rest "=".
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					astrWhereStatements.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next
			If astrWhereStatements.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(astrWhereStatements.ToArray, " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using scAdapter As New SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet()
					' Results go into the set's "aImportLinkField" table.
					scAdapter.Fill(GetRecordLike, "aImportLinkField")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.GetRecord: Error retrieving data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for Delete. 
	''' </summary>
	Friend Shared Sub Delete(ByVal guidImportLinkFieldID As Guid)

		' Deletes by key on its own connection, committed as soon as the statement runs.
		Try

			' Removes only rows carrying this ID. An ID with no row deletes nothing and raises
			' nothing, so a caller cannot tell the two cases apart from this call.
			Const strSQL As String = "DELETE FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				' Opened per call; the delete cannot join a caller's transaction, which the
				' overload taking stTransaction covers.
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers uniqueidentifier from the Guid.
					scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)
					' The affected-row count is ignored; a constraint that blocks the delete
					' raises a SqlException, which is wrapped below.
					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Delete failures carry the "clsaImportLinkField.Delete" prefix.
			Throw New ApplicationException("clsaImportLinkField.Delete: Error deleting data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Delete. 
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidImportLinkFieldID As Guid)

		' Delete on the caller's connection, which must already be open for ExecuteNonQuery.
		Try

			Const strSQL As String = "DELETE FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' No transaction is attached, so this overload is refused on a connection with a
			' pending local transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)
				' Takes effect at once; a missing ID is a silent no-op.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.Delete: Error deleting data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for Delete. 
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidImportLinkFieldID As Guid)

		' Delete enlisted in the caller's transaction; it is undone if the caller rolls back.
		Try

			Const strSQL As String = "DELETE FROM [aImportLinkField] WHERE [ImportLinkFieldID] = @ImportLinkFieldID"

			' stTransaction must belong to scConnection, otherwise the command throws at
			' execution.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLinkFieldID", guidImportLinkFieldID)
				' Until commit, the row is gone only for commands on the same transaction.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			Throw New ApplicationException("clsaImportLinkField.Delete: Error deleting data from table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated Code for LookupDataRowFromTable with multiple identifiers
	''' </summary>
	''' <param name="dtTable">DataTable to search within.</param>
	''' <param name="aspParams">Array of SqlParameters that contains parameter name (database field names) and value</param>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Builds a DataTable.Select filter expression, not SQL, so values are written into the
		' text as literals instead of being bound.
		Dim astrWhereStatements As New List(Of String)
		Dim spParam As SqlParameter
		' Receives the matching rows, from which only the first is returned.
		Dim adrResults As DataRow()

		' No database access happens here; the method filters an already loaded DataTable, such as
		' one filled by GetDataTable.
		Try

			' One comparison per parameter, in caller order, AND-joined below.
			For Each spParam In aspParams
				' The '@' is required even though no SQL runs, because Substring(1) below drops
				' exactly one leading character.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Strings become quoted literals with single quotes doubled. Example: Value "A'B"
				' for "@ImportLinkFieldExcel" gives "ImportLinkFieldExcel = 'A''B'". The
				' comparison is exact; no LIKE is used here.
				If TypeOf (spParam.Value) Is String Then
					astrWhereStatements.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf (spParam.Value) Is Boolean Then
					' A Boolean is compared as the quoted text "True" or "False".
					astrWhereStatements.Add(spParam.ParameterName.Substring(1) & " = '" & CType(CType(spParam.Value, Boolean), String) & "'")
				ElseIf TypeOf (spParam.Value) Is DateTime Then
					' The invariant culture's date format is used, so the text between the # marks
					' does not vary with the current thread's culture.
					astrWhereStatements.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					' Numeric strings never reach this test, because the String branch comes
					' first. Invariant NumberFormat writes 1.5 as "1.5" under any culture, so the
					' expression parser reads a decimal point.
					astrWhereStatements.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					' Any other type throws with its name in the message. A Guid, the type of
					' ImportLinkFieldID, is neither String, Boolean, DateTime nor numeric and
					' lands here.
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			' The column names go into the expression unbracketed. An empty parameter list gives
			' an empty filter, which Select treats as no filter, returning all rows.
			adrResults = dtTable.Select(String.Join(" AND ", astrWhereStatements.ToArray))

			' Select returns an empty array when nothing matches; this test turns that, or
			' Nothing, into a Nothing result.
			If adrResults Is Nothing OrElse adrResults.Length = 0 Then
				Return Nothing
			End If

			' Returns the first of the matches, in the order Select produced them; the row still
			' belongs to dtTable.
			Return adrResults(0)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' Literal-building errors and expression errors from Select share this
			' LookupDataRowFromTable label.
			Throw New ApplicationException("clsaImportLinkField.LookupDataRowFromTable: Error filtering data in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Generated Code for LookupDataTableFromTable with multiple identifiers
	''' </summary>
	''' <param name="dtTable">DataTable to search within.</param>
	''' <param name="aspParams">Array of SqlParameters that contains parameter name (database field names) and value</param>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' The table counterpart of LookupDataRowFromTable: the same filter rules, but every match
		' is returned as a copy.
		Dim astrWhereStatements As New List(Of String)
		Dim spParam As SqlParameter
		Dim adrResults As DataRow()
		Dim drResult As DataRow
		Dim dtResults As DataTable

		Try

			' Clone copies columns and constraints but no rows, so the result has the source
			' schema even when nothing matches.
			dtResults = dtTable.Clone()

			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If

				' The literal rules are the same as in LookupDataRowFromTable: strings quoted with
				' quotes doubled, Booleans as "True" or "False", dates in # marks, numbers
				' formatted invariantly.
				If TypeOf (spParam.Value) Is String Then
					' Exact string equality with single quotes escaped by doubling.
					astrWhereStatements.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
				ElseIf TypeOf (spParam.Value) Is Boolean Then
					astrWhereStatements.Add(spParam.ParameterName.Substring(1) & " = '" & CType(CType(spParam.Value, Boolean), String) & "'")
				ElseIf TypeOf (spParam.Value) Is DateTime Then
					' Culture-independent date literal between # marks.
					astrWhereStatements.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					' Culture-independent number literal.
					astrWhereStatements.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					' Unsupported types, Guid included, abort the whole lookup.
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next

			' An empty parameter list selects every row of dtTable.
			adrResults = dtTable.Select(String.Join(" AND ", astrWhereStatements.ToArray))

			' Guards the copy loop; with no matches the array is empty and dtResults stays an
			' empty clone.
			If adrResults IsNot Nothing Then
				For Each drResult In adrResults
					' ImportRow copies the row's values and RowState into the clone, leaving the
					' source table unchanged.
					dtResults.ImportRow(drResult)
				Next
			End If

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As System.Exception
			' On failure the wrapped exception propagates, so the Return below is never reached
			' with an unassigned result.
			Throw New ApplicationException("clsaImportLinkField.LookupDataTableFromTable: Error filtering data in table ""aImportLinkField"": " & ex.Message, ex)

		End Try

		' Returned outside the Try; only the success path gets here.
		Return dtResults

	End Function

	''' <summary>
	''' Builds the ORDER BY list from column names of table "aImportLinkField", each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

		' Whitelist of the four selected columns; only these names, in this exact spelling, can
		' appear in a generated ORDER BY.
		Dim astrColumns As String() = {"ImportLinkFieldID", "ImportLinkFieldType", "ImportLinkFieldCyrofen", "ImportLinkFieldExcel"}
		' Collects one validated "[Column]" or "[Column] DIRECTION" term per comma-separated item.
		Dim astrTerms As New List(Of String)

		' Nothing, a zero-length string or whitespace alone throws; callers wanting unsorted
		' output use the overloads without Sort.
		If strOrderBy Is Nothing OrElse strOrderBy.Trim().Length = 0 Then
			Throw New ApplicationException("ORDER BY clause is empty.")
		End If

		' Splits on commas, so a trailing comma as in "ImportLinkFieldType," yields an empty last
		' item that fails the token-count check below.
		For Each strItem As String In strOrderBy.Split(","c)
			' Tokens are separated by any run of spaces, tabs, carriage returns or line feeds, so
			' "ImportLinkFieldType<TAB>DESC" is accepted.
			Dim astrParts As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' Exactly a column, or a column plus a direction. An empty item gives 0 tokens and "A
			' B C" gives 3; both throw.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New ApplicationException("Invalid ORDER BY item: " & strItem)
			End If

			' The first token is the column reference, possibly bracketed.
			Dim strColumn As String = astrParts(0)
			' Brackets are stripped only when both are present around at least one character:
			' "[ImportLinkFieldType]" becomes "ImportLinkFieldType", while "[]" stays as it is and
			' then fails the lookup.
			If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If

			' Case-insensitive ordinal match against the whitelist, so "importlinkfieldexcel" is
			' accepted and replaced by the canonical "ImportLinkFieldExcel".
			Dim strMatch As String = Array.Find(astrColumns, Function(strName) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
			' No whitelist match means the name is rejected; the message quotes the token as the
			' caller wrote it.
			If strMatch Is Nothing Then
				Throw New ApplicationException("Invalid ORDER BY column: " & astrParts(0))
			End If

			' The output uses the whitelist spelling in brackets, never the caller's text.
			Dim strTerm As String = "[" & strMatch & "]"
			If astrParts.Length = 2 Then
				' ToUpperInvariant makes "desc" and "Desc" both "DESC" whatever the current
				' culture.
				Dim strDirection As String = astrParts(1).ToUpperInvariant()
				' Only ASC and DESC are accepted; any other second token throws.
				If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
					Throw New ApplicationException("Invalid ORDER BY direction: " & astrParts(1))
				End If
				' With one token no direction is written, leaving SQL Server's default ascending
				' order.
				strTerm = strTerm & " " & strDirection
			End If

			' Terms keep the caller's order, which is the sort priority.
			astrTerms.Add(strTerm)
		Next

		' Example: " importlinkfieldtype desc,[ImportLinkFieldExcel]" yields
		' "[ImportLinkFieldType] DESC, [ImportLinkFieldExcel]", which callers append after "ORDER
		' BY ".
		Return String.Join(", ", astrTerms.ToArray())

	End Function


End Class
