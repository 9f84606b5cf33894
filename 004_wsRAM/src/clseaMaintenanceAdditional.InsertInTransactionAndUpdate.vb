Imports Valtatia
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceAdditional

#Region " Insert "

	''' <summary>
	''' Insert record to table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="scConnection">Must be a valid and opened SqlConnection object.</param>
	''' <param name="stTransaction">Existing transaction object (if any).</param>
	''' <param name="dtAdditionalDateTime">Range: Unlimited. </param>
	''' <param name="dtMaintenanceDateTime">Range: Unlimited. </param>
	''' <param name="decAssetID">Range: 0 - 999999999999999999. Primary Key</param>
	''' <param name="strAdditionalNote">Range: Unlimited. </param>
	''' <param name="guidAdditionalGroupID">Range: Unlimited. </param>
	''' <param name="strAdditionalAction">Range: Unlimited. </param>
	''' <param name="strAdditionalAssignTo">Range: Unlimited. </param>
	''' <returns>[Guid] Value of [MaintenanceAdditionalID].</returns>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal dtAdditionalDateTime As System.Nullable(Of System.DateTime), ByVal dtMaintenanceDateTime As System.Nullable(Of System.DateTime), ByVal decAssetID As System.Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As System.Nullable(Of System.Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String) As System.Guid

		Try
			' Prepare the query
			Dim strSQL As String = "INSERT INTO [eaMaintenanceAdditional] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"

			' Get a new id
			Dim guidMaintenanceAdditionalID As System.Guid
			' The id is made here, before anything reaches the server, so the caller gets back the
			' exact key that was written, not one read back from the table.
			guidMaintenanceAdditionalID = System.Guid.NewGuid

			' Use base class' connection object
			Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				' Primary Key is not Identity and passed in by argument
				saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

				' SqlClient treats a parameter whose Value is Nothing as not supplied, and the
				' command fails. Each missing argument is therefore sent as DBNull.Value, which
				' stores SQL NULL. The same pattern repeats for every optional column below.
				If dtAdditionalDateTime Is Nothing Then
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					' SqlDbType.DateTime only holds 1753-01-01 through 9999-12-31, in steps of
					' about 3 ms. A value such as DateTime.MinValue (year 1) fails at execution,
					' and 12:00:00.001 is stored as 12:00:00.000.
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
				End If

				If dtMaintenanceDateTime Is Nothing Then
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
				End If

				' No precision or scale is set on the parameter, so both are taken from the
				' decimal value that is sent.
				If decAssetID Is Nothing Then
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
				End If

				' Only Nothing becomes NULL. An empty string is stored as an empty string. With no
				' size set, the parameter is sized to the string's length.
				If strAdditionalNote Is Nothing Then
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
				End If

				If guidAdditionalGroupID Is Nothing Then
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
				End If

				If strAdditionalAction Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
				End If

				If strAdditionalAssignTo Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
				End If

				' Execute query
				saCommand.ExecuteNonQuery()

			End Using

			' This is reached only after ExecuteNonQuery has returned, so an id is never handed
			' out for a failed insert. Inside a caller's transaction the row still depends on that
			' transaction being committed.
			Return guidMaintenanceAdditionalID

		Catch Ex As System.Threading.ThreadAbortException

			' It is rethrown as is, so the general handler below does not turn a thread abort into
			' an ApplicationException.
			Throw

		Catch Ex As Exception

			' Every other failure, including a SqlException, is wrapped with the method and table
			' named in the message. The original stays in InnerException for callers that test SQL
			' error numbers.
			Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Function

	''' <summary>
	''' Insert record to table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="scConnection">Must be a valid and opened SqlConnection object.</param>
	''' <param name="stTransaction">Existing transaction object (if any).</param>
	''' <param name="guidMaintenanceAdditionalID">Range: Unlimited. Primary Key</param>
	''' <param name="dtAdditionalDateTime">Range: Unlimited. </param>
	''' <param name="dtMaintenanceDateTime">Range: Unlimited. </param>
	''' <param name="decAssetID">Range: 0 - 999999999999999999. Primary Key</param>
	''' <param name="strAdditionalNote">Range: Unlimited. </param>
	''' <param name="guidAdditionalGroupID">Range: Unlimited. </param>
	''' <param name="strAdditionalAction">Range: Unlimited. </param>
	''' <param name="strAdditionalAssignTo">Range: Unlimited. </param>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidMaintenanceAdditionalID As System.Guid, ByVal dtAdditionalDateTime As System.Nullable(Of System.DateTime), ByVal dtMaintenanceDateTime As System.Nullable(Of System.DateTime), ByVal decAssetID As System.Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As System.Nullable(Of System.Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String)

		' This is the same statement as the generating overload, but the key comes from the
		' caller, so the caller must not reuse an id already in the table.
		Try
			' Initialize the query
			Dim strSQL As String = "INSERT INTO [eaMaintenanceAdditional] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"

			' Use base class' connection object
			Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				' Primary Key is not Identity and passed in by argument
				saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

				' Each Nullable is checked before boxing. When it has a value, the underlying
				' DateTime, Guid or Decimal is what reaches the parameter, not the Nullable
				' wrapper.
				If dtAdditionalDateTime Is Nothing Then
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
				End If

				If dtMaintenanceDateTime Is Nothing Then
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
				End If

				If decAssetID Is Nothing Then
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
				End If

				If strAdditionalNote Is Nothing Then
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
				End If

				If guidAdditionalGroupID Is Nothing Then
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
				End If

				If strAdditionalAction Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
				End If

				If strAdditionalAssignTo Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
				End If

				' Execute query
				saCommand.ExecuteNonQuery()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

	''' <summary>
	''' Insert record to table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="scConnection">Must be a valid and opened SqlConnection object.</param>
	''' <param name="stTransaction">Existing transaction object (if any).</param>
	''' <param name="drRow">DataRow.</param>
	''' <remarks>Auto-incremented primary keys are ignored.</remarks>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As System.Data.DataRow)

		Try
			' A fresh id is always generated, and any MaintenanceAdditionalID already in drRow is
			' ignored. It is written back into the row only after the insert succeeds, so a failed
			' insert leaves the row's old id in place. An Unchanged row becomes Modified by that
			' write. An error raised by the write itself arrives after the row is already
			' inserted, and only a rollback of stTransaction undoes it.
			Dim guidMaintenanceAdditionalID As System.Guid

			' Prepare the query
			Dim strSQL As String = "INSERT INTO [eaMaintenanceAdditional] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"

			' Get a new id
			guidMaintenanceAdditionalID = System.Guid.NewGuid

			' Use base class' connection object
			Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

				' Add parameters
				saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow("AdditionalDateTime")
				' Row values are passed as stored. A DBNull field becomes SQL NULL without the
				' Nothing checks the typed overloads need. A column missing from the row's table
				' throws, and that error is wrapped below.
				saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow("MaintenanceDateTime")
				saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
				saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow("AdditionalNote")
				saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow("AdditionalGroupID")
				saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow("AdditionalAction")
				saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow("AdditionalAssignTo")

				' Execute query
				saCommand.ExecuteNonQuery()

				' Store the new id in the row
				drRow("MaintenanceAdditionalID") = guidMaintenanceAdditionalID

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.InsertAutoKeys: Error inserting record to table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

	''' <summary>
	''' Insert record to table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="scConnection">Must be a valid and opened SqlConnection object.</param>
	''' <param name="stTransaction">Existing transaction object (if any).</param>
	''' <param name="drRow">DataRow.</param>
	''' <remarks>Auto-incremented primary keys are not ignored.</remarks>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As System.Data.DataRow)

		' The key is taken from drRow as it stands, so it must already be set. Nothing is
		' generated or written back to the row.
		Try
			' Initialize the query
			Dim strSQL As String = "INSERT INTO [eaMaintenanceAdditional] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"

			' Use base class' connection object
			Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameters
				saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow("MaintenanceAdditionalID")
				saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow("AdditionalDateTime")
				saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow("MaintenanceDateTime")
				saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
				saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow("AdditionalNote")
				saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow("AdditionalGroupID")
				saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow("AdditionalAction")
				saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow("AdditionalAssignTo")

				' Execute query
				saCommand.ExecuteNonQuery()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

#End Region 'Insert

#Region " Update "

	''' <summary>
	''' Update record in table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="guidMaintenanceAdditionalID">Range: Unlimited. Primary Key</param>
	''' <param name="dtAdditionalDateTime">Range: Unlimited. </param>
	''' <param name="dtMaintenanceDateTime">Range: Unlimited. </param>
	''' <param name="decAssetID">Range: 0 - 999999999999999999. Primary Key</param>
	''' <param name="strAdditionalNote">Range: Unlimited. </param>
	''' <param name="guidAdditionalGroupID">Range: Unlimited. </param>
	''' <param name="strAdditionalAction">Range: Unlimited. </param>
	''' <param name="strAdditionalAssignTo">Range: Unlimited. </param>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub Update(ByVal guidMaintenanceAdditionalID As System.Guid, ByVal dtAdditionalDateTime As System.Nullable(Of System.DateTime), ByVal dtMaintenanceDateTime As System.Nullable(Of System.DateTime), ByVal decAssetID As System.Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As System.Nullable(Of System.Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String)

		' The overloads without scConnection open their own connection from
		' ApplicationVariables.gConnectionString. They never join a caller's transaction, and
		' their change stands even if the caller later rolls back. No row count is checked: an id
		' that matches nothing updates zero rows and raises no error.
		Try
			' Initialize the query
			Dim strSQL As String = "UPDATE [eaMaintenanceAdditional] SET [AdditionalDateTime] = @AdditionalDateTime, [MaintenanceDateTime] = @MaintenanceDateTime, [AssetID] = @AssetID, [AdditionalNote] = @AdditionalNote, [AdditionalGroupID] = @AdditionalGroupID, [AdditionalAction] = @AdditionalAction, [AdditionalAssignTo] = @AdditionalAssignTo WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			' Open a new connection object
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Use base class' connection object
				Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' Primary Key is not Identity and passed in by argument
					saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

					If dtAdditionalDateTime Is Nothing Then
						saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
					End If

					If dtMaintenanceDateTime Is Nothing Then
						saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
					End If

					If decAssetID Is Nothing Then
						saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
					End If

					If strAdditionalNote Is Nothing Then
						saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
					End If

					If guidAdditionalGroupID Is Nothing Then
						saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
					End If

					If strAdditionalAction Is Nothing Then
						saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
					End If

					If strAdditionalAssignTo Is Nothing Then
						saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
					End If

					' Execute query
					saCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Update: Error updating record in table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

	''' <summary>
	''' Update record in table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="drRow">DataRow.</param>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub Update(ByVal drRow As System.Data.DataRow)

		' drRow("...") reads the current values. If the key field itself was edited in the row,
		' the WHERE clause matches the new key, not the original one.
		Try
			' Initialize the query
			Dim strSQL As String = "UPDATE [eaMaintenanceAdditional] SET [AdditionalDateTime] = @AdditionalDateTime, [MaintenanceDateTime] = @MaintenanceDateTime, [AssetID] = @AssetID, [AdditionalNote] = @AdditionalNote, [AdditionalGroupID] = @AdditionalGroupID, [AdditionalAction] = @AdditionalAction, [AdditionalAssignTo] = @AdditionalAssignTo WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			' Open a new connection object
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Use base class' connection object
				Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' Primary Key is not Identity and passed in by argument
					saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow("MaintenanceAdditionalID")

					' Add parameters
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow("AdditionalDateTime")
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow("MaintenanceDateTime")
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow("AdditionalNote")
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow("AdditionalGroupID")
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow("AdditionalAction")
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow("AdditionalAssignTo")

					' Execute query
					saCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Update: Error updating record in table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

	''' <summary>
	''' Update record in table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="guidMaintenanceAdditionalID">Range: Unlimited. Primary Key</param>
	''' <param name="aspParams">Array of SqlClient.SqlParameter.</param>
	''' <remarks>Sample array creation and passing: New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@Param1",SqlDbType.VarChar,25),New SqlClient.SqlParameter("@Param2",SqlDbType.Int,0)}</remarks>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub Update(ByVal guidMaintenanceAdditionalID As System.Guid, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

		' The caller's SqlParameter objects are attached to this command. A parameter that already
		' belongs to another command's collection makes AddRange throw, and that error is wrapped
		' below.
		Dim strSQL As String
		Dim lstrDetail As New List(Of String)

		' Column names come from the parameter names. For example, @AdditionalNote gives
		' "[AdditionalNote] = @AdditionalNote", so each name must match a column exactly. An empty
		' array leaves "SET  WHERE", which fails at the server and is wrapped below.
		Try

			' Compose update detail
			For Each sParamenter As SqlClient.SqlParameter In aspParams

				' Check if parameter starts with "@"
				If sParamenter.ParameterName.StartsWith("@") = False Then
					' This is thrown inside the Try, so callers receive it wrapped by the outer
					' handler, with this text after the method prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sParamenter.ParameterName)
				End If

				' TrimStart drops every leading @ for the bracketed column name only; the right
				' side keeps the name as given. Passing @MaintenanceAdditionalID here both sets
				' the key column and duplicates the key parameter added below, and the command
				' fails.
				lstrDetail.Add("[" & sParamenter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sParamenter.ParameterName)

			Next

			' Initialize the query
			strSQL = "UPDATE [eaMaintenanceAdditional] SET " & String.Join(", ", lstrDetail.ToArray) & " WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			' Open a new connection object
			Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

				' Open connection
				scConnection.Open()

				' Use base class' connection object
				Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					' Primary Key is not Identity and passed in by argument
					saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

					' Add Parameters
					saCommand.Parameters.AddRange(aspParams)

					' Execute query
					saCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Update: Error updating record in table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

	''' <summary>
	''' Update record in table "eaMaintenanceAdditional".
	''' </summary>
	''' <param name="scConnection">Must be a valid and opened SqlConnection object.</param>
	''' <param name="guidMaintenanceAdditionalID">Range: Unlimited. Primary Key</param>
	''' <param name="dtAdditionalDateTime">Range: Unlimited. </param>
	''' <param name="dtMaintenanceDateTime">Range: Unlimited. </param>
	''' <param name="decAssetID">Range: 0 - 999999999999999999. Primary Key</param>
	''' <param name="strAdditionalNote">Range: Unlimited. </param>
	''' <param name="guidAdditionalGroupID">Range: Unlimited. </param>
	''' <param name="strAdditionalAction">Range: Unlimited. </param>
	''' <param name="strAdditionalAssignTo">Range: Unlimited. </param>
	''' <remarks>
	''' Date: 09/22/2025 5:35:11 PM
	''' </remarks>
	Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal guidMaintenanceAdditionalID As System.Guid, ByVal dtAdditionalDateTime As System.Nullable(Of System.DateTime), ByVal dtMaintenanceDateTime As System.Nullable(Of System.DateTime), ByVal decAssetID As System.Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As System.Nullable(Of System.Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String)

		' This runs on the caller's connection, which is neither opened nor closed here. No
		' transaction is set on the command, so if that connection has a pending local transaction
		' SqlClient refuses to execute. Use it only on an open connection outside a transaction.
		Try
			' Initialize the query
			Dim strSQL As String = "UPDATE [eaMaintenanceAdditional] SET [AdditionalDateTime] = @AdditionalDateTime, [MaintenanceDateTime] = @MaintenanceDateTime, [AssetID] = @AssetID, [AdditionalNote] = @AdditionalNote, [AdditionalGroupID] = @AdditionalGroupID, [AdditionalAction] = @AdditionalAction, [AdditionalAssignTo] = @AdditionalAssignTo WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

			' Use base class' connection object
			Using saCommand As New SqlClient.SqlCommand(strSQL, scConnection)

				' Primary Key is not Identity and passed in by argument
				saCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

				If dtAdditionalDateTime Is Nothing Then
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
				End If

				If dtMaintenanceDateTime Is Nothing Then
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
				End If

				If decAssetID Is Nothing Then
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
				End If

				If strAdditionalNote Is Nothing Then
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
				End If

				If guidAdditionalGroupID Is Nothing Then
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
				End If

				If strAdditionalAction Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
				End If

				If strAdditionalAssignTo Is Nothing Then
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = System.DBNull.Value
				Else
					saCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
				End If

				' Execute query
				saCommand.ExecuteNonQuery()

			End Using

		Catch Ex As System.Threading.ThreadAbortException

			Throw

		Catch Ex As Exception

			Throw New ApplicationException("clseaMaintenanceAdditional.Update: Error updating record in table ""eaMaintenanceAdditional"": " & Ex.Message, Ex)

		End Try

	End Sub

#End Region 'Update

End Class
