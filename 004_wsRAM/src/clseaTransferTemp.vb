' Reads and writes rows of the eaTransferTemp table in SQL Server through shared methods. The
' methods come in three groups by where the connection comes from. One group opens its own
' connection from ApplicationVariables.gConnectionString and releases it before returning. One
' group runs on a caller's SqlConnection. The last group also enlists in a caller's
' SqlTransaction. Inserts, full updates and deletes bind each value as a SqlParameter, while the
' filtered reads and partial updates build their column list from the names of caller-supplied
' parameters and bind the values. Every sort expression goes through ValidateOrderBy before it is
' appended after ORDER BY, two lookup helpers filter an already loaded DataTable in memory instead
' of querying the server, and each failure other than a thread abort is rethrown as an
' ApplicationException naming the class and method, with the original kept as InnerException.
Imports System.Data.SqlClient

''' <summary>
''' Class for table "eaTransferTemp"
''' </summary>
Friend NotInheritable Class clseaTransferTemp

	''' <summary>
	''' Insert given record to table "eaTransferTemp", returns PK (eaTranferTempID)
	''' </summary>
	Friend Shared Function Insert( _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?) As Long

		' Holds the generated key; it is only returned after the identity query below has assigned
		' it, because any earlier failure throws instead of reaching the Return.
		Dim lngeaTranferTempID As Long

		Try
			' The key column is left out of the column list so the server generates it. The two
			' optional columns are still listed and always receive either a value or NULL, so a
			' caller cannot skip them by omission.
			Dim strSQL As String = "INSERT INTO [eaTransferTemp] ([eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate)"
			' A fresh connection per call means this insert runs outside any caller transaction
			' and commits on its own as soon as ExecuteNonQuery returns.
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
					' The string is bound as NVarChar with no explicit size, so SqlClient sizes it
					' from the value. Unlike the two nullable fields there is no DBNull mapping
					' here, so a Nothing asset number reaches SqlClient as a value that was never
					' supplied and the insert fails.
					sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
					' SqlDbType.DateTime covers a smaller range than the .NET Date type, so an
					' uninitialised Date (Date.MinValue) cannot be stored; execution then fails
					' and the error is wrapped by the Catch below.
					sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
					' An Integer? with no value boxes to Nothing, and SqlClient treats a parameter
					' whose Value is Nothing as not supplied and rejects the command, so the empty
					' case is mapped to DBNull.Value to send a real SQL NULL. Example: Nothing
					' stores NULL in eaTranferTempContactID, while 42 stores 42.
					If Not inteaTranferTempContactID.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
					End If
					' Same NULL mapping as the contact ID: an empty Date? becomes DBNull.Value, a
					' set one is sent as DateTime.
					If Not dteaTranferTempDueDate.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
					End If
					sqlCommand.ExecuteNonQuery()
				End Using
				' Runs on the same open connection as the insert, so @@Identity reads the last
				' identity value generated in that session; a query on a newly opened connection
				' would not see it. It is a second round trip, not part of the insert statement.
				Using sqlIDCommand As New SqlCommand("SELECT @@Identity", sqlConnection)
					' @@Identity comes back as a numeric value that CLng narrows to Long. If the
					' session produced no identity value the result is DBNull, CLng throws, and
					' the Catch turns that into an ApplicationException.
					lngeaTranferTempID = CLng(sqlIDCommand.ExecuteScalar)
				End Using
				' End Using would also close and dispose the connection; this explicit Close runs
				' only on the success path, and when an exception skips it, Dispose does the
				' closing.
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unchanged so a thread abort keeps its own type instead of being wrapped as
			' an ApplicationException like other errors.
			Throw
		Catch ex As Exception
			' Wraps the failure with method and table in the message and the original exception as
			' InnerException, so callers catch one type while the SqlException detail stays
			' reachable. The message reads 'clseaTransferTemp.Insert: Error inserting record to
			' table "eaTransferTemp": ' followed by the driver's text.
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try

		' Reached only when nothing escaped the Try, so the value is the key read back by the
		' identity query.
		Return lngeaTranferTempID
	End Function

	''' <summary>
	''' Insert given record to table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Insert( _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)
		' This overload writes the caller's key value. The statement turns IDENTITY_INSERT ON for
		' the table around the insert, in the fresh session this method opens.
		Try
			' Three statements go to the server in one batch and one round trip: the ON switch,
			' the insert with the explicit key, and the OFF switch. SQL Server allows
			' IDENTITY_INSERT ON for only one table per session at a time, so the switch is turned
			' off again inside the same batch.
			Dim strSQL As String = "SET IDENTITY_INSERT [eaTransferTemp] ON; INSERT INTO [eaTransferTemp] ([eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempID, @eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate); SET IDENTITY_INSERT [eaTransferTemp] OFF"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The caller's key is bound as BigInt to match the Long argument. If the key
					' column enforces uniqueness, a value already present fails the insert, and
					' that failure is wrapped below.
					sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
					sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
					sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
					sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
					If Not inteaTranferTempContactID.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
					End If
					If Not dteaTranferTempDueDate.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
					End If
					' ExecuteNonQuery runs the whole batch. Nothing is read back, because the key
					' is the caller's own value.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Insert given record to table "eaTransferTemp", returns PK (eaTranferTempID)
	''' </summary>
	Friend Shared Function Insert( _
		ByVal scConnection As SqlConnection, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?) As Long

		Dim lngeaTranferTempID As Long

		Try
			Dim strSQL As String = "INSERT INTO [eaTransferTemp] ([eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate)"
			' Runs on the caller's connection, which must already be open; this overload neither
			' opens nor closes it, so the caller controls its lifetime. If a local transaction is
			' pending on that connection, SqlClient refuses a command that has no Transaction set,
			' and the transaction overload has to be used instead.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				sqlCommand.ExecuteNonQuery()
			End Using
			' Issued on the same caller connection right after the insert, so @@Identity sees the
			' value that insert generated in this session. The two commands run back to back
			' inside this method.
			Using sqlIDCommand As New SqlCommand("SELECT @@Identity", scConnection)
				' Same narrowing as the self-opening overload: a numeric result becomes Long, and
				' a DBNull result makes CLng throw and the call fail with the wrapped exception.
				lngeaTranferTempID = CLng(sqlIDCommand.ExecuteScalar)
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try

		Return lngeaTranferTempID
	End Function

	''' <summary>
	''' Insert given record to table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Insert( _
		ByVal scConnection As SqlConnection, _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)
		Try
			' Unlike the self-opening explicit-key overload, this statement does not switch
			' IDENTITY_INSERT. If eaTranferTempID is an identity column, the caller must already
			' have turned IDENTITY_INSERT ON for this table on scConnection, or SQL Server rejects
			' the explicit key.
			Dim strSQL As String = "INSERT INTO [eaTransferTemp] ([eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempID, @eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate)"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' The caller's key is bound as BigInt, the same SQL type the update, read and
				' delete methods end up using for eaTranferTempID.
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				' Nothing is read back. The row is identified by the caller's lngeaTranferTempID,
				' so a later GetDataRow(scConnection, lngeaTranferTempID) on the same connection
				' can find it.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Insert given record to table "eaTransferTemp", returns PK (eaTranferTempID)
	''' </summary>
	Friend Shared Function Insert( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?) As Long

		Dim lngeaTranferTempID As Long

		Try
			Dim strSQL As String = "INSERT INTO [eaTransferTemp] ([eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate)"
			' The command is enlisted in stTransaction, so the row exists only inside that
			' transaction until the caller commits, and disappears if the caller rolls back.
			' stTransaction has to belong to scConnection, or SqlClient rejects the command when
			' it executes.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				sqlCommand.ExecuteNonQuery()
			End Using
			' The identity query carries the same transaction as the insert; SqlClient refuses a
			' command without it while the connection has a pending local transaction.
			Using sqlIDCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The key is handed out at once, but the row behind it survives only if the caller
				' commits; after a rollback the number refers to no row.
				lngeaTranferTempID = CLng(sqlIDCommand.ExecuteScalar)
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try

		Return lngeaTranferTempID
	End Function

	''' <summary>
	''' Insert given record to table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Insert( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)
		Try
			' Explicit-key insert inside the caller's transaction. As with the connection-only
			' overload, no IDENTITY_INSERT switch is issued, so any such setting has to be in
			' force on scConnection already.
			Dim strSQL As String = "INSERT INTO [eaTransferTemp] ([eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempID, @eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate)"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				' No key query follows, since the caller supplied lngeaTranferTempID; the row
				' becomes permanent only when the caller commits stTransaction.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Insert: Error inserting record to table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update all fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)

		Try
			' Every non-key column is overwritten from the arguments, so a caller changing one
			' field must pass the current values of the others or they are replaced. The WHERE on
			' eaTranferTempID limits the change to the matching row; an ID with no row updates
			' nothing and raises no error, since the affected-row count is not read.
			Dim strSQL As String = "UPDATE [eaTransferTemp] SET [eaTranferTempType] = @eaTranferTempType, [eaTranferTempAssetNo] = @eaTranferTempAssetNo, [eaTranferTempDate] = @eaTranferTempDate, [eaTranferTempContactID] = @eaTranferTempContactID, [eaTranferTempDueDate] = @eaTranferTempDueDate WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The key parameter is added first, but the order of Add calls does not
					' matter: SqlClient binds by the @ names in the statement text.
					sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
					sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
					sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
					sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
					' An empty contact ID writes NULL, clearing any contact stored on the row;
					' this overload offers no way to leave the column as it was.
					If Not inteaTranferTempContactID.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
					End If
					' Likewise an empty due date sets the column to NULL rather than keeping its
					' old value.
					If Not dteaTranferTempDueDate.HasValue Then
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
					End If
					' Commits by itself because this connection carries no transaction; the
					' connection is then closed below and disposed at End Using.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update selected fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal lngeaTranferTempID As Long, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

		' Built from the parameter names below, so only the columns the caller names are touched
		' and all others keep their values.
		Dim strSQL As String
		' Collects one "[column] = @name" fragment per caller parameter, in the order the
		' parameters were passed.
		Dim slPair As New Generic.List(Of String)

		Try
			' A ParamArray called with no arguments arrives as an empty array. slPair then stays
			' empty and the statement becomes "SET  WHERE ...", which the server rejects; the
			' error comes back wrapped.
			For Each parameter As SqlParameter In aspParams
				' The '@' check runs before anything is sent. The ApplicationException it throws
				' is caught by the Catch below and wrapped once more, so the final message starts
				' with "clseaTransferTemp.Update: Error updating record" and ends with the missing
				' '@' text.
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' The column is the parameter name with leading '@' removed, wrapped in brackets,
				' and the placeholder is the name as given. Example: a parameter
				' '@eaTranferTempDueDate' holding DBNull.Value becomes "[eaTranferTempDueDate] =
				' @eaTranferTempDueDate" and sets that column to NULL. The name must match a
				' column of the table exactly as spelled, or the server reports an invalid column.
				slPair.Add("[" & parameter.ParameterName.TrimStart("@"c) & "] = " & parameter.ParameterName)
			Next
			' Parameters '@eaTranferTempType' and '@eaTranferTempAssetNo' yield "UPDATE
			' [eaTransferTemp] SET [eaTranferTempType] = @eaTranferTempType,
			' [eaTranferTempAssetNo] = @eaTranferTempAssetNo WHERE [eaTranferTempID] =
			' @eaTranferTempID". The key name is used by the WHERE clause, so passing
			' '@eaTranferTempID' among aspParams would declare it twice and the command would
			' fail.
			strSQL = "UPDATE [eaTransferTemp] SET " & String.Join(", ", slPair.ToArray) & " WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
					' The caller's own SqlParameter objects are attached here with whatever type,
					' size and value the caller set; their names match the generated placeholders
					' because the placeholders were built from those very names.
					sqlCommand.Parameters.AddRange(aspParams)
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update all fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)

		Try
			Dim strSQL As String = "UPDATE [eaTransferTemp] SET [eaTranferTempType] = @eaTranferTempType, [eaTranferTempAssetNo] = @eaTranferTempAssetNo, [eaTranferTempDate] = @eaTranferTempDate, [eaTranferTempContactID] = @eaTranferTempContactID, [eaTranferTempDueDate] = @eaTranferTempDueDate WHERE [eaTranferTempID] = @eaTranferTempID"
			' Same full-row update as the self-opening overload, but on the caller's open
			' connection. With no transaction it commits at once; if a local transaction is
			' pending on scConnection, SqlClient refuses the command, and the transaction overload
			' is the one to use.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update selected fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal lngeaTranferTempID As Long, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

		Dim strSQL As String
		Dim slPair As New Generic.List(Of String)

		Try
			' Each name is checked and turned into a "[column] = @name" pair exactly as in the
			' self-opening partial update; an empty argument list again produces an empty SET list
			' that the server rejects.
			For Each parameter As SqlParameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slPair.Add("[" & parameter.ParameterName.TrimStart("@"c) & "] = " & parameter.ParameterName)
			Next
			strSQL = "UPDATE [eaTransferTemp] SET " & String.Join(", ", slPair.ToArray) & " WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				' The key parameter goes in ahead of the caller's, and all of them are sent on the
				' caller's connection, which stays open after the call.
				sqlCommand.Parameters.AddRange(aspParams)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update all fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal lngeaTranferTempID As Long, _
		ByVal inteaTranferTempType As Integer, _
		ByVal streaTranferTempAssetNo As String, _
		ByVal dteaTranferTempDate As Date, _
		ByVal inteaTranferTempContactID As Integer?, _
		ByVal dteaTranferTempDueDate As Date?)

		Try
			Dim strSQL As String = "UPDATE [eaTransferTemp] SET [eaTranferTempType] = @eaTranferTempType, [eaTranferTempAssetNo] = @eaTranferTempAssetNo, [eaTranferTempDate] = @eaTranferTempDate, [eaTranferTempContactID] = @eaTranferTempContactID, [eaTranferTempDueDate] = @eaTranferTempDueDate WHERE [eaTranferTempID] = @eaTranferTempID"
			' Enlisted in stTransaction, so the new values are kept only if the caller commits and
			' are undone on rollback.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				sqlCommand.Parameters.Add("@eaTranferTempType", SqlDbType.Int).Value = inteaTranferTempType
				sqlCommand.Parameters.Add("@eaTranferTempAssetNo", SqlDbType.NVarChar).Value = streaTranferTempAssetNo
				sqlCommand.Parameters.Add("@eaTranferTempDate", SqlDbType.DateTime).Value = dteaTranferTempDate
				If Not inteaTranferTempContactID.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempContactID", SqlDbType.Int).Value = inteaTranferTempContactID
				End If
				If Not dteaTranferTempDueDate.HasValue Then
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					sqlCommand.Parameters.Add("@eaTranferTempDueDate", SqlDbType.DateTime).Value = dteaTranferTempDueDate
				End If
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update selected fields in the table "eaTransferTemp"
	''' </summary>
	Friend Shared Sub Update( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal lngeaTranferTempID As Long, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

		Dim strSQL As String
		Dim slPair As New Generic.List(Of String)

		Try
			' Same name checks and pair building as the other partial updates; a rejected name
			' stops the method before any statement reaches the transaction.
			For Each parameter As SqlParameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slPair.Add("[" & parameter.ParameterName.TrimStart("@"c) & "] = " & parameter.ParameterName)
			Next
			strSQL = "UPDATE [eaTransferTemp] SET " & String.Join(", ", slPair.ToArray) & " WHERE [eaTranferTempID] = @eaTranferTempID"
			' The generated UPDATE runs inside stTransaction, so it commits or rolls back together
			' with the caller's other statements in that transaction.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@eaTranferTempID", SqlDbType.BigInt).Value = lngeaTranferTempID
				sqlCommand.Parameters.AddRange(aspParams)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Update: Error updating record in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Get first row from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		' Starts as Nothing so an empty table returns Nothing instead of throwing; callers must
		' test for Nothing before reading columns.
		GetDataRow = Nothing
		Try
			' No WHERE and no ORDER BY: the whole table is loaded into memory, and which row
			' counts as first is whatever order the server sends.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						Using dtData As New DataTable("eaTransferTemp")
							' Because the connection is already open, Fill leaves it open; it
							' creates dtData's columns from the result schema and then adds every
							' row.
							sqlAdapter.Fill(dtData)
							' Only index 0 is returned; any further rows are discarded with
							' dtData.
							If dtData.Rows.Count > 0 Then
								GetDataRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRow( _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		' Stays Nothing when the filter matches no row.
		GetDataRow = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Each caller parameter becomes one equality test. With no parameters the query has no
			' WHERE, and the method returns the table's first row just like the parameterless
			' overload.
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Trim removes '@' from both ends of the name for the column part, while the
				' placeholder keeps the name as given, so '@eaTranferTempType' gives
				' "[eaTranferTempType] = @eaTranferTempType". A misspelled name reaches the server
				' as an unknown column and the call fails there.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			' Conditions are joined with AND, so a type of 2 plus a contact ID of 7 selects only
			' rows where both hold. A parameter whose value is DBNull.Value yields "column =
			' @name", which matches no row under SQL Server's default NULL comparison, so NULL
			' columns cannot be selected this way.
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' Parameters are bound only after the SQL text is final; their names shape the
					' text but their values never enter it.
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						Using dtData As New DataTable("eaTransferTemp")
							sqlAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								GetDataRow = dtData.Rows(0) ' Should be only one row trusting it is a PK
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRowLike( _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		GetDataRowLike = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' The choice is made from the runtime type of each Value: a String becomes a LIKE
				' test, and anything else, DBNull included, stays an equality test.
				If TypeOf parameter.Value Is String Then
					' With LIKE, '%' and '_' inside the caller's string act as wildcards. Example:
					' '@eaTranferTempAssetNo' with value 'A1%' matches asset numbers starting with
					' A1, while a value without wildcards behaves much like equality.
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						Using dtData As New DataTable("eaTransferTemp")
							sqlAdapter.Fill(dtData)
							If dtData.Rows.Count > 0 Then
								GetDataRowLike = dtData.Rows(0) ' Should be only one row trusting it is a PK
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The message carries the GetDataRow label, the same text the equality lookup uses, so
			' errors from both read alike in logs.
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataRow(ByVal lngeaTranferTempID As Long) As DataRow
		GetDataRow = Nothing
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' AddWithValue infers the SQL type from the Long argument, which maps to
					' BigInt, the type the insert and update methods declare for the key.
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						Using dtData As New DataTable("eaTransferTemp")
							sqlAdapter.Fill(dtData)
							' An ID with no row leaves the result Nothing; otherwise the first row
							' returned by the key query is handed back.
							If dtData.Rows.Count > 0 Then
								GetDataRow = dtData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		' Returns the whole table. On success the result is never Nothing, only a table with zero
		' or more rows.
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						' The function name itself holds the new table, making it the return
						' value. It is created inside the Using blocks, but those dispose only the
						' adapter, command and connection, not the table.
						GetDataTable = New DataTable("eaTransferTemp")
						' Fill adds the six columns from the query's schema to the empty table,
						' then the rows; the table keeps the name eaTransferTemp.
						sqlAdapter.Fill(GetDataTable)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
		Try
			' ValidateOrderBy runs while the string is built, so an invalid sort throws before any
			' connection is opened, and the Catch wraps it as a GetDataTable error. Example:
			' "eaTranferTempDate DESC" yields "... FROM [eaTransferTemp] ORDER BY
			' eaTranferTempDate DESC".
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataTableSort = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Same equality filter as the GetDataRow overload with parameters, but here every
				' matching row is kept.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						' Unlike the GetDataRow methods, the filled table is returned as it is, so
						' a filter that matches nothing gives an empty table with the column
						' schema instead of Nothing.
						GetDataTable = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTable)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		' These are equality filters plus a validated sort.
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			' The WHERE text is appended before the sort, since ORDER BY has to come last. With no
			' parameters the sort follows the FROM clause directly.
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' Example: a type of 1 and "eaTranferTempDate" give "... WHERE [eaTranferTempType] =
			' @eaTranferTempType ORDER BY eaTranferTempDate". Validation runs after the filter
			' loop, so a name without '@' is reported before a bad sort.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataTableSort = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' As in GetDataRowLike, String values get LIKE and other values '=', but every
				' matching row is returned, not just the first.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataTableLike = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTableLike)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Mixed filters are allowed: a String asset pattern and an Integer type give
				' "[eaTranferTempAssetNo] LIKE @eaTranferTempAssetNo AND [eaTranferTempType] =
				' @eaTranferTempType", which the validated ORDER BY then follows.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataTableLikeSort = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTableLikeSort)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTable(ByVal lngeaTranferTempID As Long) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						' An unknown ID gives an empty table rather than Nothing, so callers test
						' Rows.Count.
						GetDataTable = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTable)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngeaTranferTempID As Long) As DataTable
		' The sort text is still validated and still spliced in, so an invalid expression makes
		' this call fail even though the key filter already limits the rows.
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataTableSort = New DataTable("eaTransferTemp")
						sqlAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet
		' Same whole-table query as GetDataTable(), but the rows land in a DataSet.
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSet = New DataSet
						' Fill with a table name creates a DataTable called eaTransferTemp inside
						' the new DataSet, so callers read it with Tables("eaTransferTemp") or
						' Tables(0).
						sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
		Try
			' The sort is validated before the connection opens, and the rows land in the
			' eaTransferTemp table of the returned DataSet.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSetSort = New DataSet
						sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Equality filter built from parameter names, with the same '@' rule and wrapping as
			' the DataTable version; only the container differs.
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSet = New DataSet
						sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' The sort follows the filter. An empty strOrderBy gets the constant sort from
			' ValidateOrderBy, so the rows come back in whatever order the server produces.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSetSort = New DataSet
						sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' String values become LIKE patterns; numbers, dates and DBNull stay equality
				' tests.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSetLike = New DataSet
						sqlAdapter.Fill(GetDataSetLike, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' The LIKE decision looks only at the value's type, not at the SqlDbType the
				' caller set: a parameter declared NVarChar but holding an Integer is compared
				' with '='.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSetLikeSort = New DataSet
						sqlAdapter.Fill(GetDataSetLikeSort, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataSet(ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' Key lookup into a DataSet; when no row matches, the DataSet still gets an
					' eaTransferTemp table, just with no rows.
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSet = New DataSet
						sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			' ValidateOrderBy runs while the SQL string is built, before the connection opens, so
			' a rejected sort costs no round trip.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetDataSetSort = New DataSet
						sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by primary key
	''' </summary>
	Friend Shared Function GetRecord(ByVal lngeaTranferTempID As Long) As DataSet
		' Runs the same key query as GetDataSet(lngeaTranferTempID) and returns the same shape;
		' only the error label differs.
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetRecord = New DataSet()
						sqlAdapter.Fill(GetRecord, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by using specified column names and values
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Equality filter like GetDataSet with parameters; with no arguments there is no
			' WHERE, and every row of the table is returned.
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetRecord = New DataSet()
						sqlAdapter.Fill(GetRecord, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns all records from the table "eaTransferTemp" by using specified column names and LIKE values
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' String values switch to LIKE, and all matches go into the DataSet, so a pattern
				' of '%' returns every row whose column is not NULL.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlAdapter As New SqlDataAdapter(sqlCommand)
						GetRecordLike = New DataSet()
						sqlAdapter.Fill(GetRecordLike, "eaTransferTemp")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get first row from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
		GetDataRow = Nothing
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Runs on the caller's connection without a transaction. An open connection stays open
			' after Fill; a closed one is opened by Fill for the call and closed again.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		GetDataRow = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Filter construction matches the self-opening overload; only the connection the
			' command uses differs.
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' The caller's parameters are attached to this command; as in the other filtered
				' reads, only their names shaped the SQL text.
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0) ' Should be only one row trusting it is a PK
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		GetDataRowLike = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' LIKE for String values and '=' otherwise, as in the self-opening GetDataRowLike;
				' the first matching row wins, and with no ORDER BY the server decides which one
				' that is.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRowLike = dtData.Rows(0) ' Should be only one row trusting it is a PK
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataRow
		GetDataRow = Nothing
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Key lookup on the caller's connection; the result is Nothing when the ID is
				' absent.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Whole-table read on the caller's connection; Fill opens a closed connection for the
			' duration of the call and leaves an open one open.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
		Try
			' The validated sort text is appended after the column list.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			' If ValidateOrderBy rejected strOrderBy, the exception was raised while building
			' strSQL, so no command is ever created on scConnection.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' The column part drops '@' at both ends of the name, while the placeholder keeps
				' the name exactly as given, matching the attached parameter.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' "[eaTranferTempDueDate] ASC, [eaTranferTempID]" passes validation: each item is a
			' bracketed name with an optional direction, and items are separated by commas.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Only the runtime type of Value decides LIKE: a Date or Integer value keeps '='
				' even when the caller declared a string SqlDbType.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableLike = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableLike)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' A String value with no wildcard still uses LIKE, which for plain text compares
				' much like '=' under the column's collation.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableLikeSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Key lookup on scConnection; an unknown ID returns an empty table with the column
				' schema.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' DataSet form of the whole-table read on the caller's connection; the table inside is
			' named eaTransferTemp.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
		Try
			' This is sorted by the validated strOrderBy.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetSort = New DataSet
					sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Same equality filter; the DataSet receives one eaTransferTemp table holding all
				' matching rows.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' The filter loop runs before validation, so a parameter name without '@' is reported
			' ahead of a bad sort expression.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetSort = New DataSet
					sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' String values use LIKE, and everything else uses '=', before the query runs on
				' scConnection.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetLike = New DataSet
					sqlAdapter.Fill(GetDataSetLike, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' As in the other sorted LIKE reads, parameter names are checked first and the
				' sort is validated only after the whole filter is built.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetLikeSort = New DataSet
					sqlAdapter.Fill(GetDataSetLikeSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Key lookup on the caller's connection, returned as a DataSet with one
				' eaTransferTemp table.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetSort = New DataSet
					sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by primary key
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' Identical query and result to GetDataSet(scConnection, lngeaTranferTempID); only
				' the error label differs.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecord = New DataSet()
					sqlAdapter.Fill(GetRecord, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by using specified column names and values
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Equality filter; the result can hold any number of rows, all in the
				' eaTransferTemp table.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecord = New DataSet()
					sqlAdapter.Fill(GetRecord, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns all records from the table "eaTransferTemp" by using specified column names and LIKE values
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Example: '@eaTranferTempAssetNo' set to '%7' matches every asset number ending
				' in 7, while an Integer type parameter alongside it stays an equality test.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecordLike = New DataSet()
					sqlAdapter.Fill(GetRecordLike, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get first row from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
		GetDataRow = Nothing
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Enlisting in stTransaction lets the read see rows the same transaction has inserted
			' or changed but not yet committed; stTransaction must belong to scConnection.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		GetDataRow = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The filtered query runs inside the caller's transaction, so it reflects that
				' transaction's uncommitted changes.
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0) ' Should be only one row trusting it is a PK
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
		ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
		As DataRow
		GetDataRowLike = Nothing

		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' LIKE for strings and '=' otherwise, executed within stTransaction; only the
				' first matching row is returned.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRowLike = dtData.Rows(0) ' Should be only one row trusting it is a PK
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data row from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long) As DataRow
		GetDataRow = Nothing
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Key lookup inside the transaction, so a row just added with the transaction
				' overload of Insert is found by the ID that Insert returned, before any commit.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					Using dtData As New DataTable("eaTransferTemp")
						sqlAdapter.Fill(dtData)
						If dtData.Rows.Count > 0 Then
							GetDataRow = dtData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataRow: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			' Whole-table read within the caller's transaction, including its uncommitted rows.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
		Try
			' Validation happens before the command exists, so a rejected sort throws without
			' sending anything through the transaction.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Equality conditions built as elsewhere, then executed under stTransaction.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' Sort appended after the filter and validated last, then the query runs inside the
			' transaction.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' String values become LIKE patterns, other values equality tests, all evaluated
				' inside the transaction.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableLike = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableLike)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' LIKE and '=' conditions are collected first; the validated sort is appended only
				' after the loop finishes.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableLikeSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data table record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long) As DataTable
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Key lookup inside the transaction; an unknown ID gives an empty table.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTable = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long) As DataTable
		Try
			' Key lookup with a sort inside the transaction; the sort text must still pass
			' validation.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataTableSort = New DataTable("eaTransferTemp")
					sqlAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataTable: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					' Whole table inside the transaction, delivered as the eaTransferTemp table of
					' a new DataSet.
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp"
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
		Try
			' Sorted whole-table read inside the transaction; the sort is checked before the
			' command is built.
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] ORDER BY " & ValidateOrderBy(strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetSort = New DataSet
					sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Equality filter inside the transaction; the DataSet's single table holds every
				' match.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get sorted data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the query
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")
			' Filter, then the validated sort, then execution within stTransaction.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetSort = New DataSet
					sqlAdapter.Fill(GetDataSetSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' String values use LIKE and others '=', with the matches placed in a DataSet.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetLike = New DataSet
					sqlAdapter.Fill(GetDataSetLike, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set records from table "eaTransferTemp" given a filter
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' LIKE filter plus validated sort, executed under the caller's transaction.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Sort
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSetLikeSort = New DataSet
					sqlAdapter.Fill(GetDataSetLikeSort, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get data set record from table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Key lookup inside the transaction into a DataSet.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetDataSet = New DataSet
					sqlAdapter.Fill(GetDataSet, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetDataSet: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function


	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by primary key
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long) As DataSet
		Try
			Dim strSQL As String = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Same key query and result as GetDataSet with connection, transaction and ID;
				' only the error label differs.
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecord = New DataSet()
					sqlAdapter.Fill(GetRecord, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns a record from the table "eaTransferTemp" by using specified column names and values
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' Equality filter inside the transaction; with no arguments every row is returned.
				slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecord = New DataSet()
					sqlAdapter.Fill(GetRecord, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	'''Returns all records from the table "eaTransferTemp" by using specified column names and LIKE values
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataSet
		Try
			Dim parameter As SqlParameter
			Dim strSQL As String
			Dim slFilter As New Generic.List(Of String)

			' Assemble the where clause
			strSQL = "SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp]"
			For Each parameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				' LIKE filter inside the transaction; every matching row goes into the DataSet.
				If TypeOf parameter.Value Is String Then
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
				Else
					slFilter.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
				End If
			Next
			If slFilter.Count > 0 Then strSQL &= " WHERE " & Join(slFilter.ToArray, " AND ")

			' Retrieve and fill data to table
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlAdapter As New SqlDataAdapter(sqlCommand)
					GetRecordLike = New DataSet()
					sqlAdapter.Fill(GetRecordLike, "eaTransferTemp")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.GetRecord: Error retrieving data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Delete a record from the table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Sub Delete(ByVal lngeaTranferTempID As Long)
		Try
			' Deletes by key only; an ID with no row deletes nothing and raises no error, because
			' the affected-row count is not read.
			Dim strSQL As String = "DELETE FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			Using sqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' AddWithValue infers BigInt from the Long key, the same SQL type the other
					' methods use for it.
					sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
					' Runs without a transaction, so the delete commits immediately and no later
					' rollback by a caller can restore the row.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Delete: Error deleting data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Delete a record from the table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngeaTranferTempID As Long)
		Try
			Dim strSQL As String = "DELETE FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			' Unlike Fill in the read methods, ExecuteNonQuery does not open a closed connection,
			' so scConnection must already be open.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Delete: Error deleting data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Delete a record from the table "eaTransferTemp" Given: "eaTranferTempID"
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngeaTranferTempID As Long)
		Try
			Dim strSQL As String = "DELETE FROM [eaTransferTemp] WHERE [eaTranferTempID] = @eaTranferTempID"
			' Inside stTransaction, so the row is removed only if the caller commits; a rollback
			' restores it.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@eaTranferTempID", lngeaTranferTempID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.Delete: Error deleting data from table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Find a first matching record from an already filled data table
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataRow
		' Collects a DataTable.Select expression rather than SQL, so values are written into the
		' text as literals instead of being bound.
		Dim slFilter As New Generic.List(Of String)
		Try
			' Works on rows already in memory and sends nothing to the server; dtTable's column
			' names must match the parameter names without '@'.
			For Each parameter As SqlParameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				If TypeOf parameter.Value Is String Then
					' Strings become quoted literals with every single quote doubled, so the value
					' A'12 gives "eaTranferTempAssetNo = 'A''12'". The comparison is exact; no
					' LIKE is used here.
					slFilter.Add(parameter.ParameterName.Substring(1) & " = '" & CStr(parameter.Value).Replace("'", "''") & "'") ' Keep single tick inside the filter safe
				ElseIf TypeOf parameter.Value Is Boolean Then
					' Booleans are concatenated as the quoted text that VB's & operator produces
					' for them, 'True' or 'False'.
					slFilter.Add(parameter.ParameterName.Substring(1) & " = '" & CBool(parameter.Value) & "'")
				ElseIf TypeOf parameter.Value Is Date Then
					' Dates go between # signs, formatted with the invariant culture, so the text
					' does not depend on the machine's regional date settings.
					slFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, parameter.ParameterName.Substring(1) & " = #{0}#", CObj(parameter.Value)))
				ElseIf IsNumeric(CObj(parameter.Value)) Then
					' Numbers use the invariant number format, so a Decimal 2.5 is written as 2.5
					' even where the current culture uses a decimal comma. String values never
					' reach this test, because the first branch takes them.
					slFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, parameter.ParameterName.Substring(1) & " = {0}", CObj(parameter.Value)))
				Else
					' Any other type stops the lookup. DBNull.Value is not numeric and lands here,
					' so NULL cannot be matched; a Value of Nothing makes GetType throw instead.
					' Both end as the wrapped ApplicationException below.
					Throw New ApplicationException("Cannot select by data type '" & parameter.Value.GetType.ToString & "' on field [" & parameter.ParameterName.Substring(1) & "]")
				End If
			Next
			' Conditions are joined with AND, for example "eaTranferTempType = 2 AND
			' eaTranferTempAssetNo = 'A1'". With no parameters the expression is empty, and Select
			' returns every row.
			Dim dr() As DataRow = dtTable.Select(String.Join(" AND ", slFilter.ToArray))
			' No match gives Nothing; otherwise the first element Select returned is used.
			If dr Is Nothing OrElse dr.Length = 0 Then
				Return Nothing
			Else
				' The returned row still belongs to dtTable, so editing it changes the caller's
				' table.
				Return dr(0)
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.LookupDataRowFromTable: Error filtering data in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Find all matching records from an already filled data table
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As DataTable
		Dim slFilter As New Generic.List(Of String)
		Dim dtReturn As DataTable
		Try
			' Clone copies dtTable's columns and constraints but no rows, so the result has the
			' same schema even when nothing matches.
			dtReturn = dtTable.Clone()
			For Each parameter As SqlParameter In aspParams
				If Not parameter.ParameterName.StartsWith("@"c) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
				End If
				If TypeOf parameter.Value Is String Then
					slFilter.Add(parameter.ParameterName.Substring(1) & " = '" & CStr(parameter.Value).Replace("'", "''") & "'") ' Keep single tick inside the filter safe
				ElseIf TypeOf parameter.Value Is Boolean Then
					slFilter.Add(parameter.ParameterName.Substring(1) & " = '" & CBool(parameter.Value) & "'")
				ElseIf TypeOf parameter.Value Is Date Then
					slFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, parameter.ParameterName.Substring(1) & " = #{0}#", CObj(parameter.Value)))
				ElseIf IsNumeric(CObj(parameter.Value)) Then
					slFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, parameter.ParameterName.Substring(1) & " = {0}", CObj(parameter.Value)))
				Else
					Throw New ApplicationException("Cannot select by data type '" & parameter.Value.GetType.ToString & "' on field [" & parameter.ParameterName.Substring(1) & "]")
				End If
			Next
			' Same expression building as LookupDataRowFromTable, including the empty filter that
			' selects every row.
			Dim dr() As DataRow = dtTable.Select(String.Join(" AND ", slFilter.ToArray))
			If Not dr Is Nothing Then
				For Each row As DataRow In dr
					' ImportRow copies each row's values and row state into dtReturn, so editing
					' the result leaves the caller's table untouched.
					dtReturn.ImportRow(row)
				Next
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaTransferTemp.LookupDataTableFromTable: Error filtering data in table ""eaTransferTemp"": " & ex.Message, ex)
		End Try
		' dtReturn was assigned before the loop, so a completed call returns a table, possibly
		' empty, never Nothing.
		Return dtReturn
	End Function

	''' <summary>
	''' Accept only column names, optionally followed by ASC or DESC, as a sort expression
	''' </summary>
	Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
		' One sort item: either a bracketed name, which may hold any character except ']', or a
		' run of word characters. Further dot-separated parts may follow, and then an optional ASC
		' or DESC after whitespace. Example: "[eaTransferTemp].[eaTranferTempDate] DESC" is a
		' single item.
		Dim strItem As String = "(\[[^\]]+\]|\w+)(\.(\[[^\]]+\]|\w+))*(\s+(ASC|DESC))?"
		' Null or empty input skips the check and comes back as a constant sort, so the caller's
		' ORDER BY is not left bare. Matching ignores case, so "desc" counts. Because \w
		' also covers digits, "2" passes, and SQL Server reads it as the second selected column.
		If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
		' The full pattern anchors the list at both ends and allows a comma with optional spaces
		' between items, so "eaTranferTempType, eaTranferTempDate DESC" passes, while text with
		' parentheses, operators or semicolons throws. Whitespace-only input fails too, since at
		' least one item is required.
		If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*" & strItem & "(\s*,\s*" & strItem & ")*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
			Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
		End If
		' Returns the caller's text unchanged, spacing included; each caller appends it directly
		' after "ORDER BY ".
		Return strOrderBy
	End Function

End Class
