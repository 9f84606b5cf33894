' Inserts one row into the aTemporyAsset table through five Insert overloads that all run the same
' ten-column parameterized INSERT statement. The overloads differ in two ways: whether the key is
' made here with Guid.NewGuid or given by the caller, and where the connection comes from. A
' connection can be opened here from ApplicationVariables.gConnectionString, be supplied by the
' caller, or be supplied together with a SqlTransaction. In every overload, a Nothing string or an
' empty Nullable is sent as SQL NULL. Any failure except ThreadAbortException is rethrown as an
' ApplicationException that keeps the original error as its InnerException.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsaTemporyAsset

#Region " GuidTemporyAssetID as Guid "

	''' <summary>
	''' Insert a record to table "aTemporyAsset."
	''' </summary>
	''' <param name="strTemporyAssetPO">Value to record to table field "TemporyAssetPO."</param>
	''' <param name="strTemporyAssetCode">Value to record to table field "TemporyAssetCode."</param>
	''' <param name="strTemporyAssetDescription">Value to record to table field "TemporyAssetDescription."</param>
	''' <param name="dtTemporyAssetReceivedDate">Value to record to table field "TemporyAssetReceivedDate."</param>
	''' <param name="strTemporyAssetReceivedBy">Value to record to table field "TemporyAssetReceivedBy."</param>
	''' <param name="strTemporyAssetFor">Value to record to table field "TemporyAssetFor."</param>
	''' <param name="dtTemporyAssetPickupDate">Value to record to table field "TemporyAssetPickupDate."</param>
	''' <param name="strTemporyAssetPickupBy">Value to record to table field "TemporyAssetPickupBy."</param>
	''' <param name="blnTemporyAssetIsActive">Value to record to table field "TemporyAssetIsActive."</param>
	''' <returns>Returns the value for field "guidTemporyAssetID" after the insert.</returns>
	Friend Shared Function Insert(ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As System.Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As System.Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As System.Nullable(Of Boolean)) As Guid

		' Everything from building the SQL through executing it sits inside this Try, so a
		' connection, parameter or server error leaves the method only as the wrapped
		' ApplicationException raised at the end.
		Try
			Dim strSQL As String
			' The column list and the VALUES list must stay in the same order, and each @name here
			' must match one Parameters.Add call below; a placeholder with no added parameter
			' makes the server reject the statement.
			strSQL = "INSERT INTO [aTemporyAsset] ([TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive]) VALUES (@TemporyAssetID, @TemporyAssetPO, @TemporyAssetCode, @TemporyAssetDescription, @TemporyAssetReceivedDate, @TemporyAssetReceivedBy, @TemporyAssetFor, @TemporyAssetPickupDate, @TemporyAssetPickupBy, @TemporyAssetIsActive)"

			' INSERT record
			Dim guidTemporyAssetID As Guid = Guid.NewGuid()
			' This overload makes and opens its own connection on every call and never enlists a
			' transaction, so the row is committed by itself as soon as the statement runs,
			' separate from any work the caller is doing on other connections.
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key is produced in code before the insert rather than by the database,
					' which is how the method can return it without reading the row back.
					scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
					' A parameter whose Value is Nothing is treated by SqlClient as not supplied
					' and the statement fails, so each missing value is sent as DBNull.Value
					' instead, which stores SQL NULL.
					If strTemporyAssetPO Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						' Only Nothing becomes NULL; an empty string "" passes the Is Nothing test
						' and is stored as an empty string. No size is given, so SqlClient sizes
						' the NVarChar parameter from the value's length.
						scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
					End If
					If strTemporyAssetCode Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
					End If
					If strTemporyAssetDescription Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
					End If
					' HasValue separates an empty Nullable(Of Date), which becomes NULL, from a
					' real date, which is boxed as a plain Date when assigned to Value.
					If Not dtTemporyAssetReceivedDate.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						' SqlDbType.DateTime only accepts dates from 1753-01-01 onward, so passing
						' Date.MinValue (0001-01-01) fails at execution and arrives at the caller
						' as the wrapped ApplicationException.
						scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
					End If
					If strTemporyAssetReceivedBy Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
					End If
					If strTemporyAssetFor Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
					End If
					If Not dtTemporyAssetPickupDate.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
					End If
					If strTemporyAssetPickupBy Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
					End If
					' The IsActive flag has three states: an empty Nullable becomes NULL, True is
					' stored as bit 1 and False as bit 0.
					If Not blnTemporyAssetIsActive.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
					End If

					' The affected-row count returned here is ignored; any rejection by the
					' server, such as a constraint violation, surfaces as a SqlException and is
					' wrapped below.
					scCommand.ExecuteNonQuery()
				End Using
				' The explicit Close runs only on success; if an exception skips it, the enclosing
				' Using still disposes the connection.
				scConnection.Close()
			End Using

			' The generated key is returned only after both Using blocks have ended, so the
			' connection is already released, and only when ExecuteNonQuery succeeded; on failure
			' the key is simply discarded.
			Return guidTemporyAssetID

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException is caught first and rethrown unchanged so that the general
			' handler below does not wrap it; this catch must stay ahead of the Exception catch.
			Throw
		Catch ex As Exception
			' The message is the fixed prefix plus the inner message, for example
			' "clsaTemporyAsset.Insert: Error inserting record to table "aTemporyAsset": "
			' followed by the SqlException text. Every overload uses the same prefix, so the
			' message does not say which overload failed.
			Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Insert a record to table "aTemporyAsset."
	''' </summary>
	''' <param name="guidTemporyAssetID">Value to record to table field "TemporyAssetID."</param>
	''' <param name="strTemporyAssetPO">Value to record to table field "TemporyAssetPO."</param>
	''' <param name="strTemporyAssetCode">Value to record to table field "TemporyAssetCode."</param>
	''' <param name="strTemporyAssetDescription">Value to record to table field "TemporyAssetDescription."</param>
	''' <param name="dtTemporyAssetReceivedDate">Value to record to table field "TemporyAssetReceivedDate."</param>
	''' <param name="strTemporyAssetReceivedBy">Value to record to table field "TemporyAssetReceivedBy."</param>
	''' <param name="strTemporyAssetFor">Value to record to table field "TemporyAssetFor."</param>
	''' <param name="dtTemporyAssetPickupDate">Value to record to table field "TemporyAssetPickupDate."</param>
	''' <param name="strTemporyAssetPickupBy">Value to record to table field "TemporyAssetPickupBy."</param>
	''' <param name="blnTemporyAssetIsActive">Value to record to table field "TemporyAssetIsActive."</param>
	Friend Shared Sub Insert(ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As System.Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As System.Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As System.Nullable(Of Boolean))

		' This overload matches the first one, except that the caller chooses the key and nothing
		' is returned. The caller therefore already knows the row's identity and can use it before
		' or after the insert.
		Try
			Dim strSQL As String
			' The statement text must stay identical to the other overloads so that every path
			' writes the same columns in the same way.
			strSQL = "INSERT INTO [aTemporyAsset] ([TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive]) VALUES (@TemporyAssetID, @TemporyAssetPO, @TemporyAssetCode, @TemporyAssetDescription, @TemporyAssetReceivedDate, @TemporyAssetReceivedBy, @TemporyAssetFor, @TemporyAssetPickupDate, @TemporyAssetPickupBy, @TemporyAssetIsActive)"

			' INSERT record
			Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's Guid is sent exactly as given, with no check here; if the table
					' refuses a repeated key, the resulting SqlException is wrapped by the handler
					' below.
					scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
					If strTemporyAssetPO Is Nothing Then
						' A Nothing string is sent as SQL NULL for the same reason as in the first
						' overload: a Nothing Value would leave the parameter unsent.
						scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
					End If
					If strTemporyAssetCode Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
					End If
					If strTemporyAssetDescription Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
					End If
					' An empty Nullable date becomes NULL; a date before 1753 fails against
					' SqlDbType.DateTime at execution.
					If Not dtTemporyAssetReceivedDate.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
					End If
					If strTemporyAssetReceivedBy Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
					End If
					If strTemporyAssetFor Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
					End If
					If Not dtTemporyAssetPickupDate.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
					End If
					If strTemporyAssetPickupBy Is Nothing Then
						scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
					End If
					' IsActive again has three states: NULL, bit 1 or bit 0.
					If Not blnTemporyAssetIsActive.HasValue Then
						scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
					End If

					' Here the row is committed on this private connection as soon as the call
					' returns, independent of any caller transaction.
					scCommand.ExecuteNonQuery()
				End Using
				' The explicit Close runs only on success; the Using disposal covers the failure
				' path.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException passes through unwrapped, ahead of the general handler.
			Throw
		Catch ex As Exception
			' The wrapping keeps the original exception as InnerException, so callers can still
			' inspect the SqlException details.
			Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Insert a record to table "aTemporyAsset."
	''' </summary>
	''' <param name="scConnection">Connection object.</param>
	''' <param name="strTemporyAssetPO">Value to record to table field "TemporyAssetPO."</param>
	''' <param name="strTemporyAssetCode">Value to record to table field "TemporyAssetCode."</param>
	''' <param name="strTemporyAssetDescription">Value to record to table field "TemporyAssetDescription."</param>
	''' <param name="dtTemporyAssetReceivedDate">Value to record to table field "TemporyAssetReceivedDate."</param>
	''' <param name="strTemporyAssetReceivedBy">Value to record to table field "TemporyAssetReceivedBy."</param>
	''' <param name="strTemporyAssetFor">Value to record to table field "TemporyAssetFor."</param>
	''' <param name="dtTemporyAssetPickupDate">Value to record to table field "TemporyAssetPickupDate."</param>
	''' <param name="strTemporyAssetPickupBy">Value to record to table field "TemporyAssetPickupBy."</param>
	''' <param name="blnTemporyAssetIsActive">Value to record to table field "TemporyAssetIsActive."</param>
	''' <returns>Returns the value for field "guidTemporyAssetID" after the insert.</returns>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As System.Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As System.Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As System.Nullable(Of Boolean)) As Guid

		' This overload uses a connection owned by the caller. It neither opens, closes nor
		' disposes that connection, so the caller must open it before the call, and it stays open
		' afterwards for further commands.
		Try
			Dim strSQL As String
			strSQL = "INSERT INTO [aTemporyAsset] ([TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive]) VALUES (@TemporyAssetID, @TemporyAssetPO, @TemporyAssetCode, @TemporyAssetDescription, @TemporyAssetReceivedDate, @TemporyAssetReceivedBy, @TemporyAssetFor, @TemporyAssetPickupDate, @TemporyAssetPickupBy, @TemporyAssetIsActive)"

			' INSERT record
			Dim guidTemporyAssetID As Guid = Guid.NewGuid()
			' No transaction is attached to this command, so if the caller's connection has a
			' pending local SqlTransaction, SqlClient refuses to execute it; the transaction
			' overload further down covers that case.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' As in the first overload, the key is created in code so it can be returned
				' without a read-back.
				scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
				' Each Nothing string is converted to DBNull.Value because SqlClient does not send
				' a parameter whose Value is Nothing.
				If strTemporyAssetPO Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
				End If
				If strTemporyAssetCode Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
				End If
				If strTemporyAssetDescription Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
				End If
				' Dates are sent as SqlDbType.DateTime, so the 1753 lower limit applies here as
				' well.
				If Not dtTemporyAssetReceivedDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
				End If
				If strTemporyAssetReceivedBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
				End If
				If strTemporyAssetFor Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
				End If
				If Not dtTemporyAssetPickupDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
				End If
				If strTemporyAssetPickupBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
				End If
				If Not blnTemporyAssetIsActive.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
				End If

				' The only resource disposed here is the command; the connection passed in is left
				' exactly as it was given.
				scCommand.ExecuteNonQuery()
			End Using

			' The key is returned only after a successful ExecuteNonQuery. If the statement
			' throws, this line is never reached and the caller gets the ApplicationException
			' instead.
			Return guidTemporyAssetID

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException is rethrown unchanged; the order of the two Catch clauses
			' matters.
			Throw
		Catch ex As Exception
			' Any failure, including an unopened connection passed in, is reported with the same
			' prefix and the original exception as InnerException.
			Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Insert a record to table "aTemporyAsset."
	''' </summary>
	''' <param name="scConnection">Connection object.</param>
	''' <param name="guidTemporyAssetID">Value to record to table field "TemporyAssetID."</param>
	''' <param name="strTemporyAssetPO">Value to record to table field "TemporyAssetPO."</param>
	''' <param name="strTemporyAssetCode">Value to record to table field "TemporyAssetCode."</param>
	''' <param name="strTemporyAssetDescription">Value to record to table field "TemporyAssetDescription."</param>
	''' <param name="dtTemporyAssetReceivedDate">Value to record to table field "TemporyAssetReceivedDate."</param>
	''' <param name="strTemporyAssetReceivedBy">Value to record to table field "TemporyAssetReceivedBy."</param>
	''' <param name="strTemporyAssetFor">Value to record to table field "TemporyAssetFor."</param>
	''' <param name="dtTemporyAssetPickupDate">Value to record to table field "TemporyAssetPickupDate."</param>
	''' <param name="strTemporyAssetPickupBy">Value to record to table field "TemporyAssetPickupBy."</param>
	''' <param name="blnTemporyAssetIsActive">Value to record to table field "TemporyAssetIsActive."</param>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidTemporyAssetID As Guid, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As System.Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As System.Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As System.Nullable(Of Boolean))

		' This overload uses the caller's open connection and the caller's key, with no return
		' value. It is for cases where the caller already holds both the connection and the Guid.
		Try
			Dim strSQL As String
			strSQL = "INSERT INTO [aTemporyAsset] ([TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive]) VALUES (@TemporyAssetID, @TemporyAssetPO, @TemporyAssetCode, @TemporyAssetDescription, @TemporyAssetReceivedDate, @TemporyAssetReceivedBy, @TemporyAssetFor, @TemporyAssetPickupDate, @TemporyAssetPickupBy, @TemporyAssetIsActive)"

			' INSERT record
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The Guid comes from the caller and is written without any check, so uniqueness
				' depends on the caller and on whatever the table enforces.
				scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
				' A Nothing string becomes SQL NULL, while an empty string is stored as an empty
				' string.
				If strTemporyAssetPO Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
				End If
				If strTemporyAssetCode Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
				End If
				If strTemporyAssetDescription Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
				End If
				' An empty Nullable date becomes NULL; a real date must fall within the SQL
				' datetime range.
				If Not dtTemporyAssetReceivedDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
				End If
				If strTemporyAssetReceivedBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
				End If
				If strTemporyAssetFor Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
				End If
				If Not dtTemporyAssetPickupDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
				End If
				If strTemporyAssetPickupBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
				End If
				' A three-state flag: an empty Nullable gives NULL, True gives 1 and False gives
				' 0.
				If Not blnTemporyAssetIsActive.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
				End If

				' As in the other overload that takes a connection, the command carries no
				' transaction, so this fails if the connection has a pending local transaction.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException is let through unwrapped.
			Throw
		Catch ex As Exception
			' Failures are wrapped with the shared message prefix, keeping the cause as
			' InnerException.
			Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Insert a record to table "aTemporyAsset."
	''' </summary>
	''' <param name="scConnection">Connection object.</param>
	''' <param name="stTransaction">Transaction object.</param>
	''' <param name="strTemporyAssetPO">Value to record to table field "TemporyAssetPO."</param>
	''' <param name="strTemporyAssetCode">Value to record to table field "TemporyAssetCode."</param>
	''' <param name="strTemporyAssetDescription">Value to record to table field "TemporyAssetDescription."</param>
	''' <param name="dtTemporyAssetReceivedDate">Value to record to table field "TemporyAssetReceivedDate."</param>
	''' <param name="strTemporyAssetReceivedBy">Value to record to table field "TemporyAssetReceivedBy."</param>
	''' <param name="strTemporyAssetFor">Value to record to table field "TemporyAssetFor."</param>
	''' <param name="dtTemporyAssetPickupDate">Value to record to table field "TemporyAssetPickupDate."</param>
	''' <param name="strTemporyAssetPickupBy">Value to record to table field "TemporyAssetPickupBy."</param>
	''' <param name="blnTemporyAssetIsActive">Value to record to table field "TemporyAssetIsActive."</param>
	''' <returns>Returns the value for field "guidTemporyAssetID" after the insert.</returns>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strTemporyAssetPO As String, ByVal strTemporyAssetCode As String, ByVal strTemporyAssetDescription As String, ByVal dtTemporyAssetReceivedDate As System.Nullable(Of Date), ByVal strTemporyAssetReceivedBy As String, ByVal strTemporyAssetFor As String, ByVal dtTemporyAssetPickupDate As System.Nullable(Of Date), ByVal strTemporyAssetPickupBy As String, ByVal blnTemporyAssetIsActive As System.Nullable(Of Boolean)) As Guid

		' This is the only overload that attaches a transaction. The insert becomes part of the
		' caller's SqlTransaction, so the new row is kept only if the caller later commits and
		' disappears on rollback.
		Try
			Dim strSQL As String
			' The same ten-column statement is used, so rows written inside a transaction look
			' exactly like rows from the other overloads.
			strSQL = "INSERT INTO [aTemporyAsset] ([TemporyAssetID], [TemporyAssetPO], [TemporyAssetCode], [TemporyAssetDescription], [TemporyAssetReceivedDate], [TemporyAssetReceivedBy], [TemporyAssetFor], [TemporyAssetPickupDate], [TemporyAssetPickupBy], [TemporyAssetIsActive]) VALUES (@TemporyAssetID, @TemporyAssetPO, @TemporyAssetCode, @TemporyAssetDescription, @TemporyAssetReceivedDate, @TemporyAssetReceivedBy, @TemporyAssetFor, @TemporyAssetPickupDate, @TemporyAssetPickupBy, @TemporyAssetIsActive)"

			' INSERT record
			Dim guidTemporyAssetID As Guid = Guid.NewGuid()
			' The three-argument SqlCommand constructor binds the command to stTransaction. That
			' transaction must belong to scConnection, or SqlClient rejects the command at
			' execution.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The key is made here before execution, so the caller can use it for related
				' inserts within the same transaction.
				scCommand.Parameters.Add("@TemporyAssetID", SqlDbType.UniqueIdentifier).Value = guidTemporyAssetID
				' Nothing strings are again sent as DBNull.Value so that every parameter is
				' supplied.
				If strTemporyAssetPO Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPO", SqlDbType.NVarChar).Value = strTemporyAssetPO
				End If
				If strTemporyAssetCode Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetCode", SqlDbType.NVarChar).Value = strTemporyAssetCode
				End If
				If strTemporyAssetDescription Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetDescription", SqlDbType.NVarChar).Value = strTemporyAssetDescription
				End If
				' An empty Nullable date becomes NULL; an out-of-range date fails the statement
				' but does not end the caller's transaction here.
				If Not dtTemporyAssetReceivedDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedDate", SqlDbType.DateTime).Value = dtTemporyAssetReceivedDate
				End If
				If strTemporyAssetReceivedBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetReceivedBy", SqlDbType.NVarChar).Value = strTemporyAssetReceivedBy
				End If
				If strTemporyAssetFor Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetFor", SqlDbType.NVarChar).Value = strTemporyAssetFor
				End If
				If Not dtTemporyAssetPickupDate.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupDate", SqlDbType.DateTime).Value = dtTemporyAssetPickupDate
				End If
				If strTemporyAssetPickupBy Is Nothing Then
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetPickupBy", SqlDbType.NVarChar).Value = strTemporyAssetPickupBy
				End If
				' IsActive is stored as NULL, 1 or 0 depending on the Nullable.
				If Not blnTemporyAssetIsActive.HasValue Then
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@TemporyAssetIsActive", SqlDbType.Bit).Value = blnTemporyAssetIsActive
				End If

				' A failure here raises an exception. Neither a commit nor a rollback is done in
				' this method, so deciding the transaction's outcome stays with the caller.
				scCommand.ExecuteNonQuery()
			End Using

			' The returned key points to a row that becomes permanent only when the caller
			' commits; after a rollback no row with this key remains from this call.
			Return guidTemporyAssetID

		Catch ex As System.Threading.ThreadAbortException
			' ThreadAbortException is rethrown as is, before the general handler can wrap it.
			Throw
		Catch ex As Exception
			' Wrapping keeps the SqlException as InnerException, so a caller catching
			' ApplicationException can still inspect the cause before choosing to roll back.
			Throw New ApplicationException("clsaTemporyAsset.Insert: Error inserting record to table ""aTemporyAsset"": " & ex.Message, ex)

		End Try

	End Function


#End Region

End Class
