Imports System.Data.SqlClient


#Region " clsxErrorLogging "

Partial Friend NotInheritable Class clsxErrorLogging

#Region " Methods "

#Region " Insert "

	''' <summary>
	''' Insert a new record into the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' Primary keys are auto assigned.
	''' </summary>
	Friend Shared Function Insert(ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long) As Long
		' Opens and closes its own pooled connection, so the insert commits on its own and cannot
		' join a caller's transaction. LogId is left for the database to assign.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					' A Nothing description leaves the parameter without a value, which SqlClient
					' rejects as not supplied, so the call fails rather than storing NULL.
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
					' SqlDbType.DateTime accepts only dates from the SQL Server minimum upward and
					' rounds the time to about 3 ms steps. Date.MinValue fails here, and a value
					' read back may differ slightly from dtLogDate.
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

					' The insert has to finish on this same open connection before the read below,
					' because @@Identity is kept per session and a new connection would not see
					' it.
					scCommand.ExecuteNonQuery()
				End Using

				' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
				' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
				' to instead instead place a select right after the insert within the same stored procedure.
				Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection)
					' ExecuteScalar returns a Decimal here. A DBNull result makes CLng throw,
					' which surfaces as the wrapped ApplicationException.
					Insert = CLng(scCommand2.ExecuteScalar)
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			' Rethrown as is, so an aborting thread is not reported as a data error; only other
			' exceptions are wrapped.
			Throw
		Catch ex As Exception
			' The wrapper prefixes the method name and keeps the original as InnerException, so
			' callers looking for a SqlException must check there.
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	''' Insert a new record into the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' </summary>
	Friend Shared Sub Insert(ByVal lngLogId As Long, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long)
		' LogId comes from the caller and no identity is read back. A value already in use fails
		' the insert when LogId is unique.
		Dim strQuery As String = "SET IDENTITY_INSERT [xErrorLogging] ON; INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID); SET IDENTITY_INSERT [xErrorLogging] OFF"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)
		' Reads LogDescription, LogDate and UserID by column name, so the row must have those
		' columns or the call throws before the insert runs. DBNull values are sent as NULL.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

					scCommand.ExecuteNonQuery()
				End Using

				' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
				' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
				' to instead instead place a select right after the insert within the same stored procedure.
				Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection)
					' Writes the new key back into the passed row as a normal row edit, so
					' RowState is not reset here. The value arrives as Decimal, and the LogId
					' column's type governs how it is stored.
					drRow("LogId") = scCommand2.ExecuteScalar
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.InsertAutoKeys: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)
		' Same as the explicit-key overload, but every value, LogId included, comes from drRow; a
		' DBNull LogId is sent as NULL.
		Dim strQuery As String = "SET IDENTITY_INSERT [xErrorLogging] ON; INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID); SET IDENTITY_INSERT [xErrorLogging] OFF"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection.
	''' Primary keys are auto assigned.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long) As Long
		' The caller owns the connection: it must already be open and is left open, since the
		' method neither opens, closes nor disposes it.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

				scCommand.ExecuteNonQuery()
			End Using

			' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
			' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
			' to instead instead place a select right after the insert within the same stored procedure.
			Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection)
				' Nothing may run on scConnection between the insert and this read, since
				' @@Identity reports the last identity value made in that session.
				Insert = CLng(scCommand2.ExecuteScalar)
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngLogId As Long, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long)
		' Caller-owned open connection with an explicit LogId; nothing is read back.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
		' DataRow variant on a caller-owned open connection; drRow("LogId") is overwritten with
		' the generated key.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

				scCommand.ExecuteNonQuery()
			End Using

			' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
			' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
			' to instead instead place a select right after the insert within the same stored procedure.
			Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection)
				drRow("LogId") = scCommand2.ExecuteScalar
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.InsertAutoKeys: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
		' Caller-owned open connection; LogId is taken from drRow rather than generated.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection and transaction.
	''' Primary keys are auto assigned.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long) As Long
		' Both commands must carry stTransaction, because SqlClient rejects a command on a
		' connection with a pending local transaction unless the command is enlisted in it. If the
		' caller rolls back, the returned key no longer exists in the table.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

				scCommand.ExecuteNonQuery()
			End Using

			' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
			' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
			' to instead instead place a select right after the insert within the same stored procedure.
			Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' Enlisted in the same transaction as the insert; without stTransaction this read
				' would throw.
				Insert = CLng(scCommand2.ExecuteScalar)
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection and transaction.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLogId As Long, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long)
		' The insert commits or rolls back with stTransaction. The caller ends the transaction and
		' keeps the connection.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection and transaction.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)
		' Transaction variant of InsertAutoKeys. If the caller rolls back, drRow("LogId") still
		' holds the discarded key.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogDescription], [LogDate], [UserID]) VALUES (@LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

				scCommand.ExecuteNonQuery()
			End Using

			' Retrieve the unique id for the row as currently inserted, by querying for the value what we know is being used as the next available primary key.
			' If either more than one connection is selected into the target table at once or the primary key is not generated during the insert, it is recommended
			' to instead instead place a select right after the insert within the same stored procedure.
			Using scCommand2 As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				drRow("LogId") = scCommand2.ExecuteScalar
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.InsertAutoKeys: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Insert a new record into the xErrorLogging table using the specified connection and transaction.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the insert.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)
		' Transaction variant with LogId from drRow. A duplicate key fails this statement, and
		' rolling back the rest is left to the caller.
		Dim strQuery As String = "INSERT INTO [xErrorLogging] ([LogId], [LogDescription], [LogDate], [UserID]) VALUES (@LogId, @LogDescription, @LogDate, @UserID)"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Insert: Error inserting record to table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#Region " Update "

	''' <summary>
	''' Update a record in the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' </summary>
	Friend Shared Sub Update(ByVal lngLogId As Long, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long)
		' Overwrites all three columns of the row matching LogId. If no row matches, nothing
		' changes and no error is raised, since the affected count is not checked.
		Dim strQuery As String = "UPDATE [xErrorLogging] SET [LogDescription] = @LogDescription, [LogDate] = @LogDate, [UserID] = @UserID WHERE [LogId] = @LogId"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Update a record in the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the update.
	''' </summary>
	Friend Shared Sub Update(ByVal drRow As DataRow)
		' Every column is rewritten from drRow, unchanged ones included. LogId only selects the
		' target row and is never changed.
		Dim strQuery As String = "UPDATE [xErrorLogging] SET [LogDescription] = @LogDescription, [LogDate] = @LogDate, [UserID] = @UserID WHERE [LogId] = @LogId"

		Try
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strQuery, scConnection)
					scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
					scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
					scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
					scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Update a record in the xErrorLogging table using a connection created from ApplicationVariables.gConnectionString.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the update.
	''' </summary>
	Friend Shared Sub Update(ByVal lngLogId As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim strParam As String
		Dim lstSqlAssignments As New List(Of String)

		Try
			For Each spParam As SqlParameter In aspParams
				' Checked before the connection opens, so a bad name fails without a round trip.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				' The column name is the parameter name without its leading '@': "@LogDate" yields
				' "[LogDate] = @LogDate". Parameter names therefore have to match column names
				' exactly.
				lstSqlAssignments.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' With no parameters the SET list is empty and the server rejects the statement. With
			' two parameters the result is "UPDATE [xErrorLogging] SET [LogDate] = @LogDate,
			' [UserID] = @UserID WHERE [LogId] = @LogId".
			strParam = "UPDATE [xErrorLogging] SET " & String.Join(", ", lstSqlAssignments.ToArray) & " WHERE [LogId] = @LogId"

			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()


				Using scCommand As New SqlCommand(strParam, scConnection)
					scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
					' The caller's SqlParameter objects are attached to this command. A
					' SqlParameter can belong to only one command's collection, so the same
					' instances cannot be passed to a later call.
					scCommand.Parameters.AddRange(aspParams)

					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Update a record in the xErrorLogging table using the specified connection.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngLogId As Long, ByVal strLogDescription As String, ByVal dtLogDate As Date, ByVal lngUserID As Long)
		' Caller-owned open connection with no transaction, so this fails if the connection has a
		' pending local transaction.
		Dim strQuery As String = "UPDATE [xErrorLogging] SET [LogDescription] = @LogDescription, [LogDate] = @LogDate, [UserID] = @UserID WHERE [LogId] = @LogId"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = strLogDescription
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = dtLogDate
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Update a record in the xErrorLogging table using the specified connection using the provided DataRow.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the update.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
		' DataRow variant on a caller-owned connection; a LogId with no matching row changes
		' nothing and raises no error.
		Dim strQuery As String = "UPDATE [xErrorLogging] SET [LogDescription] = @LogDescription, [LogDate] = @LogDate, [UserID] = @UserID WHERE [LogId] = @LogId"

		Try
			Using scCommand As New SqlCommand(strQuery, scConnection)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = drRow("LogId")
				scCommand.Parameters.Add("@LogDescription", SqlDbType.NVarChar).Value = drRow("LogDescription")
				scCommand.Parameters.Add("@LogDate", SqlDbType.DateTime).Value = drRow("LogDate")
				scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = drRow("UserID")

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Update a record in the xErrorLogging table using the specified connection.
	''' Data is assumed to be valid. Column contents are not audited prior to attempting the update.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngLogId As Long, ByVal ParamArray aspParams() As SqlParameter)
		' Builds the SET list the same way as the ParamArray overload above, but on a caller-owned
		' open connection.
		Dim strParam As String
		Dim lstSqlAssignments As New List(Of String)

		Try
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				lstSqlAssignments.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			strParam = "UPDATE [xErrorLogging] SET " & String.Join(", ", lstSqlAssignments.ToArray) & " WHERE [LogId] = @LogId"

			Using scCommand As New SqlCommand(strParam, scConnection)
				scCommand.Parameters.Add("@LogId", SqlDbType.BigInt).Value = lngLogId
				scCommand.Parameters.AddRange(aspParams)

				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxErrorLogging.Update: Error updating record in table ""xErrorLogging"": " & ex.Message, ex)
		End Try
	End Sub

#End Region

#End Region

End Class

#End Region
