'''<summary>
'''A data access class for the "eaImportLog" table.
'''</summary>
Friend NotInheritable Class clseaImportLog

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Function Insert(ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date) As Long
		' Runs two commands on one private connection. The INSERT leaves ImportLogID out of its
		' column list, so the server generates it; SELECT @@Identity then reads that key, which
		' becomes the return value. The connection is opened here and disposed when the Using
		' block ends, so nothing is kept between calls.
		Try
			Dim strInsertSQL As String = "INSERT INTO [eaImportLog] ([ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogAssetNo, @ImportLogDescription, @ImportLogDate)"

			' ApplicationVariables.gConnectionString is read on every call, so a change to it
			' takes effect at the next call without any reset here.
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
					' The VarChar parameters carry no Size, so SqlClient sizes each one from the
					' string it holds.
					scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
					scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
					' SqlDbType.DateTime covers only the SQL Server datetime range. Date.MinValue,
					' the value of an unset Date, therefore cannot be sent, and the call fails
					' with the wrapped error below.
					scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
					scCommand.ExecuteNonQuery()
				End Using

				' @@Identity is a per-session value. It has to be read on this same open
				' connection, after the INSERT and before Close; on any other connection it would
				' not refer to this row.
				Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
					' ExecuteScalar returns the identity as a numeric object, and CType turns it
					' into a Long, so a returned 1042 comes back as 1042L. A DBNull result cannot
					' be cast and ends in the wrapped exception.
					Insert = CType(scCommand.ExecuteScalar, Long)
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			' Thread aborts are passed on unchanged instead of being wrapped like every other
			' failure.
			Throw
		Catch ex As Exception
			' The new exception puts the method and table in front of the original message and
			' keeps the original as InnerException, so the server's error text and stack trace
			' reach callers and logs.
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Sub Insert(ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Stores a row under a key chosen by the caller rather than one the server generates.
		' There is nothing to read back, so the method is a Sub, and the other three columns are
		' bound exactly as in the generated-key overload.
		Try
			' All three statements travel in one batch on one session. IDENTITY_INSERT ON lets the
			' INSERT write an explicit ImportLogID, and OFF in the same batch resets the session
			' before the connection is closed.
			Dim strInsertSQL As String = "SET IDENTITY_INSERT [eaImportLog] ON; INSERT INTO [eaImportLog] ([ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogID, @ImportLogAssetNo, @ImportLogDescription, @ImportLogDate); SET IDENTITY_INSERT [eaImportLog] OFF"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
					' The key is bound as BigInt, so the full Long range reaches the server
					' unchanged.
					scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
					scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
					scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
					scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The prefix is identical for every Insert overload; only the wrapped InnerException
			' carries the server's specific reason.
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##BEGINCONNECTIONOVERLOADS##

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date) As Long
		' Variant for a connection the caller owns. The connection must already be open, because
		' ExecuteNonQuery does not open it, and this method never closes or disposes it. Running
		' the INSERT and the @@Identity read on that one connection is what ties the returned key
		' to this row.
		Try
			Dim strInsertSQL As String = "INSERT INTO [eaImportLog] ([ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogAssetNo, @ImportLogDescription, @ImportLogDate)"

			' No transaction is passed, so SqlClient refuses this command if the connection has a
			' pending local transaction. Callers inside a SqlTransaction use the transaction
			' overload instead.
			Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				scCommand.ExecuteNonQuery()
			End Using

			' @@Identity reports the last identity produced on this session. If anything else
			' inserts through the shared connection between the two commands, the returned key may
			' belong to that other row.
			Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
				Insert = CType(scCommand.ExecuteScalar, Long)
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Any failure is wrapped with the same prefix as the self-connecting Insert, including
			' a connection that was passed in closed.
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Uses the caller's open connection with a caller-chosen key; the connection is still open
		' when the method returns.
		Try
			' Unlike the self-connecting explicit-key overload, this statement does not switch
			' IDENTITY_INSERT. The caller's session must already have it ON for [eaImportLog]
			' before the call and is responsible for switching it OFF afterwards.
			Dim strInsertSQL As String = "INSERT INTO [eaImportLog] ([ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogID, @ImportLogAssetNo, @ImportLogDescription, @ImportLogDate)"

			Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection)
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				' The affected-row count is discarded; success means only that the server raised
				' no error.
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDCONNECTIONOVERLOADS##

	' ##BEGINTRANSACTIONOVERLOADS##

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date) As Long
		' Transaction variant: both commands are enlisted in stTransaction, which must belong to
		' scConnection. The row is kept only if the caller commits; a rollback removes it, even
		' though its key has already been returned to the caller.
		Try
			Dim strInsertSQL As String = "INSERT INTO [eaImportLog] ([ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogAssetNo, @ImportLogDescription, @ImportLogDate)"

			' The third constructor argument binds the command to the transaction. SqlClient
			' requires this for every command on a connection that has a pending local
			' transaction.
			Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				scCommand.ExecuteNonQuery()
			End Using

			' The identity read must be enlisted as well. Without stTransaction, SqlClient would
			' refuse it while the transaction is open, and no key would be returned.
			Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The value is read inside the transaction, before any commit, and is converted to
				' Long exactly as in the other generated-key overloads.
				Insert = CType(scCommand.ExecuteScalar, Long)
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Insert record to the eaImportLog table.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Explicit-key insert inside the caller's transaction. As with the connection overload,
		' IDENTITY_INSERT for [eaImportLog] must already be ON in this session, and no key is
		' returned because the caller supplied it.
		Try
			Dim strInsertSQL As String = "INSERT INTO [eaImportLog] ([ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate]) VALUES (@ImportLogID, @ImportLogAssetNo, @ImportLogDescription, @ImportLogDate)"

			Using scCommand As New SqlClient.SqlCommand(strInsertSQL, scConnection, stTransaction)
				' The key and the three data values are listed in the same order as the column
				' list, although SqlClient matches each value to its placeholder by name.
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				' Whether the row is finally stored depends on the caller's later Commit or
				' Rollback, not on this call returning normally.
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Insert: Error inserting record to table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDTRANSACTIONOVERLOADS##

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Rewrites all three data columns of the row whose ImportLogID equals lngImportLogID. The
		' affected-row count from ExecuteNonQuery is ignored, so an ID that matches no row
		' completes silently with no change.
		Try
			' Every data column is assigned. A caller changing one field must pass the current
			' values of the other two, or they are overwritten; the ParamArray overload below
			' changes only the columns it is given.
			Dim strUpdateSQL As String = "UPDATE [eaImportLog] SET [ImportLogAssetNo] = @ImportLogAssetNo, [ImportLogDescription] = @ImportLogDescription, [ImportLogDate] = @ImportLogDate WHERE [ImportLogID] = @ImportLogID"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
					' The key uses BigInt to match the Long. The order of the Add calls does not
					' matter, because each placeholder is bound by name.
					scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
					scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
					scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
					scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal lngImportLogID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		' Builds the SET list from the parameters themselves: each name, minus its leading '@',
		' serves as the column name and also as its own placeholder. This lets a caller change any
		' subset of columns in one statement.
		Dim strUpdateSQL As String
		Dim listFields As New List(Of String)
		Try
			For Each spParam As SqlClient.SqlParameter In aspParams
				' A name without '@' cannot serve as a placeholder, so it is rejected before any
				' SQL is sent. The exception is caught below and wrapped like any database error.
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' For example, parameters "@ImportLogAssetNo" and "@ImportLogDate" yield
				' "[ImportLogAssetNo] = @ImportLogAssetNo" and "[ImportLogDate] = @ImportLogDate".
				' TrimStart removes only leading '@' characters.
				listFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next
			' The pieces are joined with ", ", giving "UPDATE [eaImportLog] SET [ImportLogAssetNo]
			' = @ImportLogAssetNo, [ImportLogDate] = @ImportLogDate WHERE [ImportLogID] =
			' @ImportLogID". With no parameters the SET list is empty, the server rejects the
			' statement, and the error comes back wrapped.
			strUpdateSQL = "UPDATE [eaImportLog] SET " & String.Join(", ", listFields.ToArray) & " WHERE [ImportLogID] = @ImportLogID"
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
					' The key is added by this method and the caller's parameters after it. A
					' SqlParameter can belong to only one command's collection at a time, so each
					' call needs its own parameter objects.
					scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
					scCommand.Parameters.AddRange(aspParams)
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##BEGINCONNECTIONOVERLOADS##

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Same full-row update as the self-connecting overload, but on the caller's open
		' connection, which is neither opened nor closed here. It cannot be used while that
		' connection has a pending local transaction.
		Try
			Dim strUpdateSQL As String = "UPDATE [eaImportLog] SET [ImportLogAssetNo] = @ImportLogAssetNo, [ImportLogDescription] = @ImportLogDescription, [ImportLogDate] = @ImportLogDate WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				' A key that matches no row is not reported as an error, and the other two columns
				' are still overwritten wherever a row does match.
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		' Column-subset update on the caller's open connection. The SET list is built from
		' parameter names exactly as in the self-connecting version, and the connection stays open
		' afterwards.
		Dim strUpdateSQL As String
		Dim listFields As New List(Of String)
		Try
			For Each spParam As SqlClient.SqlParameter In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' "@ImportLogDescription" becomes "[ImportLogDescription] =
				' @ImportLogDescription". The bracketed name must be a real column of
				' [eaImportLog], or the server rejects the statement.
				listFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next
			' The terms are joined in the order the parameters were passed, so the SET list keeps
			' the caller's order.
			strUpdateSQL = "UPDATE [eaImportLog] SET " & String.Join(", ", listFields.ToArray) & " WHERE [ImportLogID] = @ImportLogID"
			Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection)
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				' The caller's parameter objects are attached to this command's collection here,
				' after the key parameter.
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDCONNECTIONOVERLOADS##

	' ##BEGINTRANSACTIONOVERLOADS##

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long, ByVal strImportLogAssetNo As String, ByVal strImportLogDescription As String, ByVal dtImportLogDate As Date)
		' Full-row update enlisted in the caller's transaction. Other sessions see the change only
		' after the caller commits, and a rollback undoes it.
		Try
			Dim strUpdateSQL As String = "UPDATE [eaImportLog] SET [ImportLogAssetNo] = @ImportLogAssetNo, [ImportLogDescription] = @ImportLogDescription, [ImportLogDate] = @ImportLogDate WHERE [ImportLogID] = @ImportLogID"

			' stTransaction must belong to scConnection; SqlClient rejects a command whose
			' transaction was started on a different connection.
			Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				scCommand.Parameters.Add("@ImportLogAssetNo", SqlDbType.VarChar).Value = strImportLogAssetNo
				scCommand.Parameters.Add("@ImportLogDescription", SqlDbType.VarChar).Value = strImportLogDescription
				scCommand.Parameters.Add("@ImportLogDate", SqlDbType.DateTime).Value = dtImportLogDate
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Update record in the eaImportLog table.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
		' Column-subset update enlisted in stTransaction. Apart from the transaction argument on
		' the command, it builds and binds its SQL exactly as the other ParamArray Update
		' overloads do.
		Dim strUpdateSQL As String
		Dim listFields As New List(Of String)
		Try
			For Each spParam As SqlClient.SqlParameter In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each name loses its leading '@' to form the column, so "@ImportLogAssetNo"
				' targets [ImportLogAssetNo] and binds to the placeholder of the same name.
				listFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next
			' An empty aspParams produces "SET  WHERE", which the server rejects inside the
			' transaction; the error is wrapped, and the transaction is left for the caller to
			' roll back or continue.
			strUpdateSQL = "UPDATE [eaImportLog] SET " & String.Join(", ", listFields.ToArray) & " WHERE [ImportLogID] = @ImportLogID"
			Using scCommand As New SqlClient.SqlCommand(strUpdateSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ImportLogID", SqlDbType.BigInt).Value = lngImportLogID
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Update: Error updating record in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDTRANSACTIONOVERLOADS##

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		' Nothing is preset so that an empty table yields Nothing rather than a row.
		GetDataRow = Nothing
		Try
			' With no WHERE and no ORDER BY, the row returned is simply the first one the server
			' sends, and SQL does not promise which row that is.
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaImportLog")
							' Fill reads every row of the table, even though only the first is
							' kept.
							sdaAdapter.Fill(dtTable)
							' Only Rows(0) is returned; any further rows are dropped.
							If dtTable.Rows.Count > 0 Then
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Returns the first row in which every given column equals its parameter's value, or
		' Nothing when none match.
		GetDataRow = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			' Each parameter becomes one equality test, and the tests are joined with AND, so
			' adding a parameter can only narrow the result.
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Unlike TrimStart in Update, Trim strips '@' from both ends of the name.
				' "@ImportLogAssetNo" becomes "[ImportLogAssetNo] = @ImportLogAssetNo".
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			' With an empty aspParams no WHERE is added, so the call returns the same row as the
			' parameterless overload.
			If listFields.Count > 0 Then
				' Join is the Visual Basic Strings.Join, with the separator last. Two parameters
				' give "... WHERE [ImportLogAssetNo] = @ImportLogAssetNo AND [ImportLogDate] =
				' @ImportLogDate".
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					' The caller's parameters are bound by name to the placeholders built above.
					' Each placeholder has exactly one matching parameter, because both come from
					' the same array.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaImportLog")
							sdaAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Works like GetDataRow with parameters, except that string values are matched as patterns
		' rather than exactly.
		GetDataRowLike = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The operator is chosen from the runtime type of each parameter's Value, not from
				' its SqlDbType. A String uses LIKE, so "AB%" matches every asset number starting
				' with AB, while a string without wildcards matches only that text.
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					' Non-string values such as dates and numbers use equality. DBNull.Value also
					' lands here, and under SQL comparison rules "= NULL" matches no row.
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				' All tests, whether LIKE or equality, are joined with AND, so a row must satisfy
				' every one of them.
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					' The LIKE pattern travels as a parameter value, so wildcards come only from
					' the value itself and never from the SQL text.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaImportLog")
							sdaAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then
								GetDataRowLike = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal lngImportLogID As Long) As DataRow
		' Looks up a single row by key and returns Nothing when no row has that ImportLogID.
		GetDataRow = Nothing
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					' AddWithValue infers the parameter type from the Long argument, which maps to
					' BigInt.
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaImportLog")
							sdaAdapter.Fill(dtTable)
							' An absent key leaves the table empty, so the preset Nothing is
							' returned.
							If dtTable.Rows.Count > 0 Then
								GetDataRow = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable() As DataTable
		' Returns every row of [eaImportLog] in a new DataTable named "eaImportLog", in whatever
		' order the server sends them.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						' The table is created before Fill, so an empty result still returns a
						' table with the four columns and no rows, not Nothing.
						GetDataTable = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
		' Returns all rows, sorted by the clause OrderByClause builds from strOrderBy; for example
		' "ImportLogDate DESC" becomes "ORDER BY [ImportLogDate] DESC".
		Try
			' OrderByClause runs before any connection is opened, so an invalid sort expression
			' fails fast. Its exception is caught here and wrapped with this method's prefix.
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Returns all rows whose columns equal the given parameters; an empty aspParams returns
		' the whole table.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Each name is stripped of '@' and bracketed, so the parameter name alone decides
				' which column is compared.
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					' The filled table holds only the rows that passed every equality test; it is
					' empty, not Nothing, when none did.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Filters and sorts together: the WHERE is built from the parameters exactly as in
		' GetDataTable, and the validated ORDER BY is appended after it.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' ORDER BY must follow WHERE in SQL, which is why it is appended only once the filter
			' is complete. With no parameters the text is "SELECT ... FROM [eaImportLog] ORDER BY
			' ...".
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Returns all rows matching the parameters, comparing string values with LIKE and all
		' other values with equality.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' A value of "%scan%" matches every row whose column contains "scan" anywhere;
				' whether letter case matters is decided by the column's collation on the server.
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTableLike = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTableLike)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' LIKE filtering followed by the validated ORDER BY. A string parameter
		' "@ImportLogAssetNo" = "A%" with strOrderBy "ImportLogDate" gives "WHERE
		' [ImportLogAssetNo] LIKE @ImportLogAssetNo ORDER BY [ImportLogDate]".
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' The sort clause is built from strOrderBy only after the WHERE text is final, and it
			' is not affected by which parameters used LIKE.
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTableLikeSort = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTableLikeSort)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal lngImportLogID As Long) As DataTable
		' Returns the rows with the given ImportLogID as a DataTable, which is empty when the key
		' is absent.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngImportLogID As Long) As DataTable
		' Key lookup with a validated ORDER BY; the sort changes the result only when more than
		' one row carries the key.
		Try
			' The sort clause is concatenated after the WHERE here, while the key itself is still
			' bound as a parameter.
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaImportLog")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet() As DataSet
		' Loads the whole table into a new DataSet.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSet = New DataSet
						' The table-name argument makes Fill create a DataTable called
						' "eaImportLog" inside the DataSet, so callers read
						' ds.Tables("eaImportLog"). With no rows, that table still exists with its
						' columns.
						sdaAdapter.Fill(GetDataSet, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
		' DataSet version of the sorted full-table read. The ORDER BY comes from OrderByClause and
		' sets the row order inside ds.Tables("eaImportLog").
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet
						sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered read into a DataSet; the WHERE is built from parameter names as in the
		' DataTable overload.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' A name such as "@ImportLogID" compares [ImportLogID] with the parameter's value,
				' so a key lookup can also be written with this overload.
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSet = New DataSet
						sdaAdapter.Fill(GetDataSet, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality filter plus sort, returned as a DataSet whose single table is named
		' "eaImportLog".
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' An invalid strOrderBy throws from OrderByClause here, before the connection is
			' opened, and is wrapped with the GetDataSet prefix.
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet
						sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' DataSet read where string parameters become LIKE patterns and all others equality tests.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The string check runs per parameter, so one call can mix a pattern on
				' [ImportLogDescription] with an exact match on [ImportLogID].
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSetLike = New DataSet
						sdaAdapter.Fill(GetDataSetLike, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware filter plus validated sort, returned as a DataSet.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' The ORDER BY uses only column names that OrderByClause has matched against the four
			' known columns.
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSetLikeSort = New DataSet
						sdaAdapter.Fill(GetDataSetLikeSort, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal lngImportLogID As Long) As DataSet
		' Key lookup returned as a DataSet; the "eaImportLog" table holds the matching row, or no
		' rows when the key is absent.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSet = New DataSet
						sdaAdapter.Fill(GetDataSet, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngImportLogID As Long) As DataSet
		' Key lookup with a validated sort, returned as a DataSet.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID ORDER BY " & OrderByClause(strOrderBy)

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet
						sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecord(ByVal lngImportLogID As Long) As DataSet
		' Runs the same key query as GetDataSet(lngImportLogID) and returns the same DataSet
		' shape; only the error prefix differs.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetRecord = New DataSet
						sdaAdapter.Fill(GetRecord, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered DataSet read whose SQL is identical to GetDataSet with parameters;
		' failures are reported under the GetRecord prefix.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' As in the other filtered reads, each trimmed name is bracketed as a column, and
				' each test is combined with AND below.
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetRecord = New DataSet
						sdaAdapter.Fill(GetRecord, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-capable variant of GetRecord: string values are treated as patterns, and every
		' other value must match exactly.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' Only the Value's runtime type decides the operator, so a number passed as a
				' string, such as "42", is compared with LIKE.
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
						GetRecordLike = New DataSet
						sdaAdapter.Fill(GetRecordLike, "eaImportLog")
					End Using
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	' ##BEGINCONNECTIONOVERLOADS##

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow
		' Reads on the caller's connection. DbDataAdapter.Fill opens a closed connection and
		' closes it again afterwards, and leaves an open one open, so this overload works in
		' either state and never disposes the connection.
		GetDataRow = Nothing
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			' The Using blocks dispose only the command, adapter and table, and scConnection is
			' left for the caller. This overload cannot run while the connection has a pending
			' local transaction.
			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Equality filter on the caller's connection that returns the first match or Nothing. The
		' WHERE text is built from parameter names just as in the self-connecting overload.
		GetDataRow = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The column compared is whatever the name says once '@' is trimmed, so a name
				' that is not a column of [eaImportLog] makes the server reject the query.
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				' Binding happens after the SQL text is final, and it uses the same parameter
				' objects that produced the WHERE terms.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Returns the first row passing LIKE tests for strings and equality tests for everything
		' else, read through the caller's connection.
		GetDataRowLike = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					' Wildcards inside the string value are honoured. To match % or _ literally,
					' the caller has to escape it in SQL Server LIKE syntax, for example [%].
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRowLike = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataRow
		' Key lookup on the caller's connection. The row returned belongs to a DataTable that this
		' method created, not to any table the caller holds.
		GetDataRow = Nothing
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable
		' Full-table read into a new DataTable over the caller's connection; a closed connection
		' is opened and closed by Fill itself.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable
		' In every Sort overload, strOrderBy comes first in the parameter list, ahead of the
		' connection.
		Try
			' An invalid sort expression throws before the command is built, so the caller's
			' connection is not used at all.
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Equality-filtered DataTable read through the caller's connection; with no parameters the
		' whole table is returned.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Filtered and sorted on the caller's connection: the WHERE comes from the parameters,
		' then the validated ORDER BY is added.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' Any failure in OrderByClause here is reported with the GetDataTable prefix rather
			' than its own.
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' LIKE-aware DataTable read on the caller's connection. One string parameter and one
		' numeric give, for example, "[ImportLogAssetNo] LIKE @ImportLogAssetNo AND [ImportLogID]
		' = @ImportLogID".
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableLike)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' LIKE-aware filter plus sort on the caller's connection; the ORDER BY text is appended
		' only after all tests are joined.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataTable
		' Key lookup as a DataTable on the caller's connection; the table is empty when the key is
		' absent.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataTable
		' Key lookup with sort on the caller's connection; strOrderBy is validated by
		' OrderByClause before the command is created.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet
		' Loads the whole table into a new DataSet over the caller's connection; the DataSet holds
		' one table named "eaImportLog".
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet
		' Sorted full-table DataSet on the caller's connection; the row order of
		' ds.Tables("eaImportLog") follows the validated clause.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet
					sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered DataSet on the caller's connection; every parameter narrows the result
		' through AND.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				' The bracketed column comes from the name and the compared value from the bound
				' parameter, so the value never enters the SQL text.
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality filter and validated sort into a DataSet on the caller's connection.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet
					sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware DataSet read on the caller's connection; strings match as patterns and
		' everything else must be equal.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet
					sdaAdapter.Fill(GetDataSetLike, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware filter plus sort into a DataSet on the caller's connection.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			' The sort applies to the filtered rows only; an empty filter result still yields an
			' empty "eaImportLog" table.
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet
					sdaAdapter.Fill(GetDataSetLikeSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataSet
		' Key lookup into a DataSet on the caller's connection.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataSet
		' Key lookup with sort into a DataSet on the caller's connection; the clause is validated
		' before the command exists.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet
					sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long) As DataSet
		' GetRecord on the caller's connection: the same SQL and result as
		' GetDataSet(scConnection, lngImportLogID), with failures reported under the GetRecord
		' prefix.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecord = New DataSet
					sdaAdapter.Fill(GetRecord, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered GetRecord on the caller's connection; parameters are validated for a
		' leading '@' before any SQL is built.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecord = New DataSet
					sdaAdapter.Fill(GetRecord, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware GetRecord on the caller's connection.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet
					sdaAdapter.Fill(GetRecordLike, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	' ##ENDCONNECTIONOVERLOADS##

	' ##BEGINTRANSACTIONOVERLOADS##

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow
		' Reads through stTransaction, so rows this transaction has inserted, changed or deleted
		' are seen in their uncommitted state. The transaction must belong to scConnection.
		GetDataRow = Nothing
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			' Enlisting the read is required: while the transaction is pending, SqlClient refuses
			' any command on scConnection that lacks it.
			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Returns the first row that equals every parameter, read inside the caller's transaction,
		' or Nothing.
		GetDataRow = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				' These parameter objects become part of this command's collection and cannot be
				' attached to another command at the same time.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Returns the first row matching LIKE or equality tests, read inside the caller's
		' transaction.
		GetDataRowLike = Nothing
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRowLike = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataRow by running Select query.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long) As DataRow
		' Key lookup inside the transaction; a row inserted earlier in the same transaction is
		' found before it is committed.
		GetDataRow = Nothing
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaImportLog")
						sdaAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then
							GetDataRow = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataRow: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
		' Reads the whole table inside the transaction; the result reflects the transaction's own
		' pending changes.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
		' Sorted full-table read inside the transaction; an invalid sort expression throws before
		' the command is enlisted.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Equality-filtered DataTable read inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Equality filter plus validated sort inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' LIKE-aware DataTable read inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableLike)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' LIKE-aware filter plus sort inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long) As DataTable
		' Key lookup as a DataTable inside the transaction; a row deleted earlier in the same
		' transaction is no longer returned.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataTable by running Select query.
	'''</summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long) As DataTable
		' Key lookup with sort inside the transaction.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaImportLog")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataTable: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
		' Whole-table DataSet read inside the caller's transaction.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
		' Sorted whole-table DataSet read inside the caller's transaction.
		Try
			Dim strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet
					sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered DataSet read inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality filter plus sort into a DataSet inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet
					sdaAdapter.Fill(GetDataSetSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware DataSet read inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet
					sdaAdapter.Fill(GetDataSetLike, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware filter plus sort into a DataSet inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If
			strSelectSQL &= " ORDER BY " & OrderByClause(strOrderBy)

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet
					sdaAdapter.Fill(GetDataSetLikeSort, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	'''<summary>
	''' Get DataSet by running Select query.
	'''</summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long) As DataSet
		' Key lookup into a DataSet inside the caller's transaction.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetDataSet = New DataSet
					sdaAdapter.Fill(GetDataSet, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetDataSet: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataSet by running Select query.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long) As DataSet
		' Transaction version of GetRecord by key; same query and result shape as the transaction
		' GetDataSet by key.
		Try
			Const strSelectSQL As String = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecord = New DataSet
					sdaAdapter.Fill(GetRecord, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataSet by running Select query.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' Equality-filtered GetRecord inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecord = New DataSet
					sdaAdapter.Fill(GetRecord, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Get DataSet by running Select query.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
		' LIKE-aware GetRecord inside the caller's transaction.
		Try
			Dim strSelectSQL As String
			Dim listFields As New List(Of String)
			Dim spParam As SqlClient.SqlParameter
			strSelectSQL = "SELECT [ImportLogID], [ImportLogAssetNo], [ImportLogDescription], [ImportLogDate] FROM [eaImportLog]"

			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf spParam.Value Is String) Then
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
				Else
					listFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next
			If listFields.Count > 0 Then
				strSelectSQL &= " WHERE " & Join(listFields.ToArray, " AND ")
			End If

			Using scCommand As New SqlClient.SqlCommand(strSelectSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet
					sdaAdapter.Fill(GetRecordLike, "eaImportLog")
				End Using
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.GetRecord: Error retrieving data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	' ##ENDTRANSACTIONOVERLOADS##

	' ##ENDGETDATA##

	' ##BEGINDELETEMETHODS##

	''' <summary>
	''' Delete the record from table.
	''' </summary>
	Friend Shared Sub Delete(ByVal lngImportLogID As Long)
		' Removes the row whose ImportLogID equals lngImportLogID, using a private connection. An
		' ID that matches nothing is not an error, because the affected-row count is discarded.
		Try
			Const strDeleteSQL As String = "DELETE FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlClient.SqlCommand(strDeleteSQL, scConnection)
					' AddWithValue binds the Long as BigInt, matching the key used by the other
					' methods.
					scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Delete: Error deleting data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##BEGINCONNECTIONOVERLOADS##

	''' <summary>
	''' Delete the record from table.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngImportLogID As Long)
		' Delete on the caller's open connection. It is not usable while that connection has a
		' pending local transaction, and the connection stays open afterwards.
		Try
			Const strDeleteSQL As String = "DELETE FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strDeleteSQL, scConnection)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Delete: Error deleting data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDCONNECTIONOVERLOADS##

	' ##BEGINTRANSACTIONOVERLOADS##

	''' <summary>
	''' Delete the record from table.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngImportLogID As Long)
		' Delete enlisted in stTransaction: the row disappears for other sessions only after
		' commit and comes back on rollback.
		Try
			Const strDeleteSQL As String = "DELETE FROM [eaImportLog] WHERE [ImportLogID] = @ImportLogID"

			Using scCommand As New SqlClient.SqlCommand(strDeleteSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@ImportLogID", lngImportLogID)
				scCommand.ExecuteNonQuery()
			End Using
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.Delete: Error deleting data from table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Sub

	' ##ENDTRANSACTIONOVERLOADS##

	' ##ENDDELETEMETHODS##

	''' <summary>
	''' Filter a table based on parameters and returns a data row.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
		' Filters an in-memory DataTable without any database call. Each parameter becomes a term
		' of a DataTable.Select expression, and the first matching row is returned, or Nothing if
		' none match.
		Dim strWhereSQL As New List(Of String)
		Try
			For Each spParam As SqlClient.SqlParameter In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf (spParam.Value) Is String) Then
					' Strings are quoted, with embedded apostrophes doubled, so "A'1" becomes
					' ImportLogAssetNo = 'A''1'. The column is the parameter name after
					' Substring(1) drops the '@', and it is left unbracketed.
					strWhereSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
				ElseIf (TypeOf (spParam.Value) Is Boolean) Then
					' Booleans are compared as quoted text, giving "= 'True'" or "= 'False'".
					strWhereSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
				ElseIf (TypeOf (spParam.Value) Is Date) Then
					' Dates are written between # marks in the invariant form
					' yyyy-MM-ddTHH:mm:ss.fffffff, so the expression does not depend on the
					' current culture and keeps fractional seconds.
					strWhereSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0:yyyy-MM-dd'T'HH:mm:ss.fffffff}#", spParam.Value))
				ElseIf (IsNumeric(spParam.Value)) Then
					' Any value that IsNumeric accepts is formatted with the invariant number
					' format, so 12.5 is written "12.5" even under a decimal-comma culture;
					' "@ImportLogID" with 7 gives "ImportLogID = 7".
					strWhereSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					' Any other type, DBNull.Value included, stops the lookup with an error naming
					' the type and the column.
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next
			' Terms are joined with " AND ". With no parameters the filter is an empty string,
			' which Select treats as no filter, so the table's first row comes back.
			Dim drFound() As System.Data.DataRow = dtTable.Select(String.Join(" AND ", strWhereSQL.ToArray))
			' Select returns an empty array when nothing matches, and that case yields Nothing.
			If drFound Is Nothing OrElse drFound.Length = 0 Then
				Return Nothing
			Else
				Return drFound(0)
			End If
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.LookupDataRowFromTable: Error filtering data in table ""eaImportLog"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Filter a table based on parameters and returns a data table.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
		' Builds its filter exactly as LookupDataRowFromTable does, but copies every matching row
		' into a new table with dtTable's schema.
		Dim strWhereSQL As New List(Of String)
		Dim dtResult As DataTable
		Dim spParam As SqlClient.SqlParameter
		Dim drFound() As System.Data.DataRow
		Dim drFound_SingleRow As DataRow
		Try
			' Clone copies the columns and constraints but no rows, so the result starts empty and
			' keeps the source's structure.
			dtResult = dtTable.Clone()
			For Each spParam In aspParams
				If (Not spParam.ParameterName.StartsWith("@")) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				End If
				If (TypeOf (spParam.Value) Is String) Then
					strWhereSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
				ElseIf (TypeOf (spParam.Value) Is Boolean) Then
					strWhereSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
				ElseIf (TypeOf (spParam.Value) Is Date) Then
					strWhereSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0:yyyy-MM-dd'T'HH:mm:ss.fffffff}#", spParam.Value))
				ElseIf (IsNumeric(spParam.Value)) Then
					strWhereSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
				End If
			Next
			' With an empty aspParams the filter string is empty, and every row of dtTable is
			' copied.
			drFound = dtTable.Select(String.Join(" AND ", strWhereSQL.ToArray))
			If (Not drFound Is Nothing) Then
				For Each drFound_SingleRow In drFound
					' ImportRow copies each row's values and RowState into dtResult, so the
					' returned rows are separate objects from those in the source table.
					dtResult.ImportRow(drFound_SingleRow)
				Next
			End If
		Catch tae As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaImportLog.LookupDataTableFromTable: Error filtering data in table ""eaImportLog"": " & ex.Message, ex)
		End Try

		' Returned after the Try, so when nothing matches the caller gets the empty clone, not
		' Nothing.
		Return dtResult
	End Function

	''' <summary>
	''' Build an ORDER BY list from column names of the eaImportLog table, each optionally followed by ASC or DESC.
	''' </summary>
	Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
		' Turns a caller's sort text into an ORDER BY list that uses only the four column names
		' below plus ASC or DESC, rebuilding each term in bracketed form. Every failure throws
		' ApplicationException, which the calling Get method's Try wraps again.
		Dim astrColumns() As String = {"ImportLogID", "ImportLogAssetNo", "ImportLogDescription", "ImportLogDate"}
		Dim listTerms As New List(Of String)
		' Terms are split on commas. An empty strOrderBy, or one ending in a comma, yields a term
		' with no words, which is rejected below.
		For Each strTerm As String In strOrderBy.Split(","c)
			' Each term is split on spaces, tabs, CR and LF, with empty pieces dropped, so "
			' ImportLogDate   DESC " gives two parts.
			Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' A term must be a column alone or a column plus one direction. "ImportLogDate DESC
			' NULLS" has three parts and is rejected.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strColumn As String = astrParts(0)
			' An optional table qualifier, bracketed or not and in any letter case, is removed, so
			' both "[eaImportLog].ImportLogID" and "eaimportlog.ImportLogID" leave ImportLogID.
			If strColumn.StartsWith("[eaImportLog].", StringComparison.OrdinalIgnoreCase) Then
				strColumn = strColumn.Substring("[eaImportLog].".Length)
			ElseIf strColumn.StartsWith("eaImportLog.", StringComparison.OrdinalIgnoreCase) Then
				strColumn = strColumn.Substring("eaImportLog.".Length)
			End If
			' Surrounding brackets are removed only when something lies between them.
			' "[ImportLogDate]" becomes ImportLogDate, while "[]" stays as it is and then fails
			' the column check.
			If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			Dim strName As String = strColumn
			' The lookup ignores case but returns the canonical spelling from astrColumns, so
			' "importlogdate" is emitted as [ImportLogDate].
			Dim strMatch As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				Throw New ApplicationException("Invalid sort column: " & astrParts(0))
			End If
			' The output term is always rebuilt from the matched name and is never copied from the
			' input text.
			Dim strTermSQL As String = "[" & strMatch & "]"
			If astrParts.Length = 2 Then
				' The direction is normalised to upper case, so "desc" becomes DESC, and anything
				' other than ASC or DESC is rejected.
				Dim strDirection As String = astrParts(1).ToUpperInvariant()
				If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
					Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
				End If
				strTermSQL &= " " & strDirection
			End If
			listTerms.Add(strTermSQL)
		Next
		' Full trace: "importlogdate desc, [eaImportLog].[ImportLogID]" gives "[ImportLogDate]
		' DESC, [ImportLogID]".
		Return String.Join(", ", listTerms.ToArray)
	End Function


End Class
