Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Friend NotInheritable Class clseaMobileNewAssetType

#Region " Insert "

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table and returns the identity
	''' </summary>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Function Insert(ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long) As Long

		' This overload opens its own connection from gConnectionString and returns the ID of the
		' new row. The ID column is left out of the insert so that the database generates the
		' value.
		Try

			Dim strSQL As String
			strSQL = "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID)"

			' Each call opens and closes its own connection. With SqlClient's default pooling,
			' repeated calls reuse pooled physical connections rather than opening new ones.
			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scInsert As SqlCommand = New SqlCommand(strSQL, dbCon)

					With scInsert.Parameters
						' An NVarChar parameter declared without a size takes its length from the
						' value. A Nothing string leaves Value null, which SqlClient treats as a
						' parameter that was never supplied, so the insert fails rather than
						' storing NULL.
						.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
						.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
						.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
						.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
					End With


					' The insert must complete before the identity is read, because the value read
					' next comes from this statement.
					scInsert.ExecuteNonQuery()

				End Using

				Dim lngID As Long

				' @@Identity belongs to the session, so it has to run on dbCon, the same
				' connection as the insert. On a different connection it would return NULL.
				Using scID As SqlCommand = New SqlCommand("SELECT @@Identity", dbCon)

					' ExecuteScalar returns an Object, and CLng turns the numeric identity into a
					' Long. If it came back as DBNull, CLng would throw, and the caller would
					' receive the wrapped ApplicationException.
					lngID = CLng(scID.ExecuteScalar)

				End Using

				' If anything above throws, this line is skipped, but leaving the Using block
				' still closes the connection.
				dbCon.Close()

				' Assigning to the function name sets the return value. The function actually
				' returns only after the Using block has closed the connection.
				Insert = lngID

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			' Every other failure, the database's own errors included, is rethrown as an
			' ApplicationException that names the method and keeps the original as InnerException.
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Insert(ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' This inserts a row with a MobileNewAssetTypeID chosen by the caller. Nothing is read
		' back, since the caller already holds the key.
		Try

			Dim strSQL As String
			strSQL = "SET IDENTITY_INSERT [eaMobileNewAssetType] ON; INSERT INTO [eaMobileNewAssetType] ([MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@MobileNewAssetTypeID, @NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID); SET IDENTITY_INSERT [eaMobileNewAssetType] OFF"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scInsert As SqlCommand = New SqlCommand(strSQL, dbCon)

					With scInsert.Parameters
						' The caller's key is typed as BigInt, the same type every other overload
						' uses for this column.
						.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
						.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
						.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
						.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
						.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
					End With


					' Whatever the database does with an explicit key value is reported through
					' the exception wrapped below, and is not checked beforehand.
					scInsert.ExecuteNonQuery()

				End Using


				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table and returns the identity
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long) As Long

		' This works on the caller's connection, which must already be open because
		' ExecuteNonQuery does not open it. The connection is not closed here, and the caller
		' keeps ownership of it.
		Try

			Dim strSQL As String
			strSQL = "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID)"

			' No transaction is attached. If a local transaction is pending on scConnection,
			' SqlClient refuses to run this command, so use the transaction overload in that case.
			Using scInsert As SqlCommand = New SqlCommand(strSQL, scConnection)

				With scInsert.Parameters
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scInsert.ExecuteNonQuery()

			End Using

			Dim lngID As Long

			' The identity is read on scConnection for the session reason given above. Any other
			' statement that generates an identity and runs on this connection in between would
			' change the value read.
			Using scID As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)

				lngID = CLng(scID.ExecuteScalar)

			End Using

			Insert = lngID

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' The key is chosen by the caller, the insert runs on the caller's open connection, and
		' nothing is read back.
		Try

			Dim strSQL As String
			strSQL = "INSERT INTO [eaMobileNewAssetType] ([MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@MobileNewAssetTypeID, @NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID)"

			Using scInsert As SqlCommand = New SqlCommand(strSQL, scConnection)

				With scInsert.Parameters
					.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scInsert.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table and returns the identity
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long) As Long

		' Both commands here take stTransaction, which must belong to scConnection. SqlClient
		' rejects a command that lacks the transaction while one is pending. The new row becomes
		' permanent only when the caller commits.
		Try

			Dim strSQL As String
			strSQL = "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID)"

			' The transaction is given to the command at construction, so the insert joins the
			' caller's unit of work.
			Using scInsert As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				With scInsert.Parameters
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scInsert.ExecuteNonQuery()

			End Using

			Dim lngID As Long

			' The identity query is enlisted in the same transaction as the insert; without it,
			' SqlClient would refuse to run the query on this connection.
			Using scID As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

				lngID = CLng(scID.ExecuteScalar)

			End Using

			' If the caller later rolls back, this ID refers to a row that no longer exists.
			Insert = lngID

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Inserts a new row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' The key is chosen by the caller and the insert runs inside the caller's transaction. No
		' commit or rollback happens here.
		Try

			Dim strSQL As String
			strSQL = "INSERT INTO [eaMobileNewAssetType] ([MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@MobileNewAssetTypeID, @NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID)"

			Using scInsert As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				With scInsert.Parameters
					.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scInsert.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Insert: Error inserting record to table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

#Region " Update "

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Update(ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' This writes all four data columns of the row whose MobileNewAssetTypeID matches. Use the
		' ParamArray overload to change only some of them.
		Try

			Dim strSQL As String
			' The key appears only in the WHERE clause, so this statement never changes a row's
			' ID.
			strSQL = "UPDATE [eaMobileNewAssetType] SET [NewAssetTypeBarcode] = @NewAssetTypeBarcode, [NewAssetTypeDescription] = @NewAssetTypeDescription, [NewCODuration] = @NewCODuration, [AssetCategoryID] = @AssetCategoryID WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scUpdate As SqlCommand = New SqlCommand(strSQL, dbCon)

					With scUpdate.Parameters
						.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
						' As in Insert, a Nothing barcode or description makes the command fail
						' for a missing parameter rather than writing NULL.
						.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
						.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
						.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
						.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
					End With

					' The count of affected rows is discarded, so an unknown ID updates nothing
					' and no error is raised.
					scUpdate.ExecuteNonQuery()

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Sub Update(ByVal lngMobileNewAssetTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

		' Only the columns named by the parameters are changed, and every other column keeps its
		' value. Each parameter name doubles as a column name, so apart from the leading '@' it
		' must match a column of the table exactly.
		Dim strSQL As String
		Dim lstUpdateFields As New List(Of String)

		Try


			For Each spParam As SqlClient.SqlParameter In aspParams
				' The names are checked before a connection is opened, so a bad name fails without
				' touching the database.
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				' TrimStart removes only leading '@' characters, so '@NewCODuration' becomes
				' "[NewCODuration] = @NewCODuration".
				lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & _
									spParam.ParameterName)
			Next

			' With no parameters the SET list is empty and the statement is not valid SQL, so the
			' call fails and is wrapped below. The row is found through @MobileNewAssetTypeID, so
			' callers must not pass a parameter with that name as well; SQL Server refuses a
			' variable declared twice.
			strSQL = "UPDATE [eaMobileNewAssetType] SET " & String.Join(", ", lstUpdateFields.ToArray()) & " WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scUpdate As SqlCommand = New SqlCommand(strSQL, dbCon)

					' The key is declared as BigInt to match the Long it carries.
					scUpdate.Parameters.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
					' The caller's SqlParameter objects join this command's collection and remain
					' in it after the command is disposed. SqlClient refuses a parameter that
					' already belongs to another collection, so the same instances cannot be
					' passed to a second call.
					scUpdate.Parameters.AddRange(aspParams)

					' The count of affected rows is discarded, so an ID that matches no row
					' updates nothing and raises no error.
					scUpdate.ExecuteNonQuery()

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' This full-row update runs on the caller's connection, which must already be open and is
		' not closed here. It cannot run while a transaction is pending on that connection.
		Try

			Dim strSQL As String
			strSQL = "UPDATE [eaMobileNewAssetType] SET [NewAssetTypeBarcode] = @NewAssetTypeBarcode, [NewAssetTypeDescription] = @NewAssetTypeDescription, [NewCODuration] = @NewCODuration, [AssetCategoryID] = @AssetCategoryID WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scUpdate As SqlCommand = New SqlCommand(strSQL, scConnection)

				With scUpdate.Parameters
					.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scUpdate.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

		' This follows the same column-from-name rules as the ParamArray Update above, but runs on
		' the caller's connection, which must already be open. The connection is neither opened
		' nor closed here.
		Dim strSQL As String
		Dim lstUpdateFields As New List(Of String)

		Try


			For Each spParam As SqlClient.SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & _
									spParam.ParameterName)
			Next

			strSQL = "UPDATE [eaMobileNewAssetType] SET " & String.Join(", ", lstUpdateFields.ToArray()) & " WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scUpdate As SqlCommand = New SqlCommand(strSQL, scConnection)

				scUpdate.Parameters.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
				' As above, these parameter objects now belong to this command and cannot be
				' reused in another call.
				scUpdate.Parameters.AddRange(aspParams)

				scUpdate.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	''' <param name="strNewAssetTypeBarcode">String value</param>
	''' <param name="strNewAssetTypeDescription">String value</param>
	''' <param name="intNewCODuration">Integer value</param>
	''' <param name="lngAssetCategoryID">Long integer value</param>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long, ByVal strNewAssetTypeBarcode As String, ByVal strNewAssetTypeDescription As String, ByVal intNewCODuration As Integer, ByVal lngAssetCategoryID As Long)

		' This full-row update runs inside the caller's transaction, which must belong to
		' scConnection. Other sessions see the change only after the caller commits.
		Try

			Dim strSQL As String
			strSQL = "UPDATE [eaMobileNewAssetType] SET [NewAssetTypeBarcode] = @NewAssetTypeBarcode, [NewAssetTypeDescription] = @NewAssetTypeDescription, [NewCODuration] = @NewCODuration, [AssetCategoryID] = @AssetCategoryID WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scUpdate As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				With scUpdate.Parameters
					.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
					.Add("@NewAssetTypeBarcode", SqlDbType.NVarChar).Value = strNewAssetTypeBarcode
					.Add("@NewAssetTypeDescription", SqlDbType.NVarChar).Value = strNewAssetTypeDescription
					.Add("@NewCODuration", SqlDbType.Int).Value = intNewCODuration
					.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
				End With

				scUpdate.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates a row in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

		' These are the ParamArray rules, applied inside the caller's transaction. The change
		' becomes permanent only when the caller commits, and no commit or rollback happens here.
		Dim strSQL As String
		Dim lstUpdateFields As New List(Of String)

		Try


			For Each spParam As SqlClient.SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & _
									spParam.ParameterName)
			Next

			strSQL = "UPDATE [eaMobileNewAssetType] SET " & String.Join(", ", lstUpdateFields.ToArray()) & " WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scUpdate As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				' The key parameter is added to a command that already carries stTransaction, so
				' both the SET values and the key travel in the same transactional statement.
				scUpdate.Parameters.Add("@MobileNewAssetTypeID", SqlDbType.BigInt).Value = lngMobileNewAssetTypeID
				scUpdate.Parameters.AddRange(aspParams)

				scUpdate.ExecuteNonQuery()

			End Using


		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Update: Error updating record in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

#Region " Get "

#Region " DataRow "

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Function GetDataRow() As DataRow

		' This reads the whole table and keeps only its first row. Without an ORDER BY, which row
		' comes first is left to the server. An empty table gives Nothing.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

							sdaAdapter.Fill(dtTable)

							If dtTable.Rows.Count > 0 Then
								' Only row 0 is kept, and the rest of the filled table is
								' discarded, so the whole table is transferred to return one row.
								drData = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				dbCon.Close()

				GetDataRow = drData

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Every parameter becomes an equality condition on the column named after it, and the
		' conditions are combined with AND. The first matching row is returned, or Nothing if no
		' row matches.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				' Trim removes '@' from both ends of the name, so '@AssetCategoryID' gives
				' "[AssetCategoryID] = @AssetCategoryID".
				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				' Join here is the Visual Basic string function. With no parameters the WHERE
				' clause is left out, and the first row of the whole table comes back.
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					' The caller's parameters are attached to this command and stay in its
					' collection, so they cannot be reused in another call.
					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

							sdaAdapter.Fill(dtTable)

							If dtTable.Rows.Count > 0 Then
								' When several rows match, only the first is returned; with no
								' ORDER BY, which one that is rests with the server.
								drData = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				dbCon.Close()

				GetDataRow = drData

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' This works like GetDataRow with parameters, except that string values are matched with
		' LIKE instead of '='.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If


				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					' The value itself is used as the pattern, so the caller supplies any
					' wildcards. 'AB%' matches every barcode that starts with AB, and a value
					' without % or _ matches much as equality would.
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					' Non-string values, DBNull.Value among them, are compared with '='. With
					' SqlClient's default ANSI_NULLS setting "= NULL" is never true, so DBNull
					' matches no row.
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

							sdaAdapter.Fill(dtTable)

							If dtTable.Rows.Count > 0 Then
								drData = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				dbCon.Close()

				GetDataRowLike = drData

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the primary key fields.
	''' </summary>
	Friend Overloads Shared Function GetDataRow(ByVal lngMobileNewAssetTypeID As Long) As DataRow

		' This looks up one row by MobileNewAssetTypeID and returns Nothing when no row has that
		' ID.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					' AddWithValue infers BigInt from the Long, the same type that Insert and
					' Update declare for this column.
					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

							sdaAdapter.Fill(dtTable)

							If dtTable.Rows.Count > 0 Then
								drData = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				dbCon.Close()

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " DataTable "

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Function GetDataTable() As DataTable

		' This returns every row. The DataTable is not disposed here and belongs to the caller.
		' When the table has no rows, the result still has its columns but contains no rows.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						' Assigning inside the Using block still returns the table; disposing the
						' adapter and the command does not affect the filled DataTable.
						GetDataTable = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		' This works like GetDataTable but sorts the rows by strOrderBy, which must pass
		' ValidateOrderBy.
		Try

			Dim strSQL As String
			' ValidateOrderBy runs while the SQL is built, so a rejected clause throws before the
			' connection is opened.
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTableSort = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This filters with one equality condition per parameter, combined with AND. With no
		' parameters every row is returned.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					' The parameters move into this command's collection and cannot be passed to
					' another call afterwards.
					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTable = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' The filter is built first and ORDER BY is appended after it, because SQL requires ORDER
		' BY to follow WHERE.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTableSort = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This works like GetDataTable with parameters, except that string values become LIKE
		' patterns and other values still use '='.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					' Wildcards come from the caller's value, so 'AB%' selects every row whose
					' column starts with AB.
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTableLike = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This combines LIKE filtering for string values with a validated ORDER BY, appended after
		' the WHERE clause.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTableLikeSort = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	Friend Overloads Shared Function GetDataTable(ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' This returns a table holding the row for this ID, or a table with no rows when no row
		' has that ID.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTable = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' The sort affects the result only if more than one row shares the ID, but the clause is
		' still validated, and a rejected one still throws.
		Try

			Dim strSQL As String
			' The ORDER BY follows the fixed WHERE clause, so the validated text is the only part
			' of the statement that varies.
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dtTable As DataTable

						dtTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						GetDataTableSort = dtTable

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " DataSet "

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Function GetDataSet() As DataSet

		' This returns every row in a new DataSet whose only table is named eaMobileNewAssetType.
		' The caller owns the DataSet.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						' Without the name, Fill would call the table "Table"; callers reach the
						' rows through Tables("eaMobileNewAssetType").
						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSet = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

		' This is GetDataSet with the rows sorted by a validated strOrderBy.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSetSort = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered by one equality condition per parameter, combined with
		' AND. With no parameters every row is included.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSet = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This is the parameter filter followed by a validated ORDER BY, with both clauses
		' appended in that order.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSetSort = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' String values are matched with LIKE using the caller's wildcards, and other values are
		' matched with '='.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSetLike = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This applies LIKE filtering for string values and then a validated ORDER BY.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSetLikeSort = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	Friend Overloads Shared Function GetDataSet(ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This returns a DataSet whose single table holds the row for this ID, or no rows when no
		' row has that ID.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSet = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' The ORDER BY is validated and appended after the WHERE on the ID.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY " & ValidateOrderBy(strOrderBy)

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetDataSetSort = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	Friend Overloads Shared Function GetRecord(ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This returns the same DataSet as GetDataSet for the same ID, with the same table name.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetRecord = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This behaves like GetDataSet with parameters: equality conditions combined with AND, or
		' every row when no parameters are given.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If
			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetRecord = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the given Where clause
	''' in the passed in parameters.
	''' </summary>
	Friend Overloads Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This behaves like GetDataSetLike: string values become LIKE patterns and other values
		' use '='.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using dbCon As SqlConnection = New SqlConnection(gConnectionString)

				dbCon.Open()

				Using scSelect As SqlCommand = New SqlCommand(strSQL, dbCon)

					scSelect.Parameters.AddRange(aspParams)

					Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

						Dim dsDataSet As DataSet

						dsDataSet = New DataSet()

						sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

						GetRecordLike = dsDataSet

					End Using

				End Using

				dbCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

#End Region


	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

		' This uses the caller's connection. Fill opens it if it is closed and closes it again
		' afterwards, while a connection that is already open is left open. No transaction is
		' attached, so it cannot run while one is pending on scConnection.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' These are the equality filter rules on the caller's connection, and the first matching
		' row is returned. The connection's open or closed state is the same after the call as
		' before.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' This uses the LIKE rules for string values on the caller's connection and returns the
		' first match or Nothing.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRowLike = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the primary key fields.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataRow

		' This reads by ID on the caller's connection, which Fill opens and closes again only if
		' it was closed.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		' This returns every row through the caller's connection. The DataTable belongs to the
		' caller.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

		' Note the argument order: strOrderBy comes before scConnection in this and every other
		' Sort overload.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies equality filtering through the caller's connection. With no parameters
		' every row is returned.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies equality filtering followed by a validated ORDER BY, through the caller's
		' connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies LIKE filtering for string values through the caller's connection; a DBNull
		' value matches no row.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableLike = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies LIKE filtering and a validated ORDER BY through the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableLikeSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' This returns a table with the row for this ID through the caller's connection, or no
		' rows when no row has that ID.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' This reads by ID with a validated ORDER BY through the caller's connection.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

		' This returns every row in a DataSet through the caller's connection, and the table is
		' named eaMobileNewAssetType.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

		' This returns a sorted DataSet through the caller's connection, and the clause is
		' validated first.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered by equality through the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered by equality and then sorted, through the caller's
		' connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered with LIKE for string values, through the caller's
		' connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetLike = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered with LIKE and sorted, through the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetLikeSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This returns a DataSet by ID through the caller's connection.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This returns a DataSet by ID with a validated ORDER BY, through the caller's connection.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This is the same as GetDataSet by ID on the caller's connection.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecord = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This is the same as GetDataSet with parameters on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecord = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the given Where clause
	''' in the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This is the same as GetDataSetLike on the caller's connection.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecordLike = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

		' This reads inside the caller's transaction, which must belong to scConnection. The read
		' sees changes that this transaction has made but not yet committed.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' This applies equality filtering inside the caller's transaction, and rows inserted
		' earlier in the same transaction can match.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' This applies LIKE filtering inside the caller's transaction and returns the first match
		' or Nothing.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRowLike = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a single row of data from the eaMobileNewAssetType table using the values of the primary key fields.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long) As DataRow

		' This reads by ID inside the caller's transaction, so a row inserted earlier in it can be
		' found before the commit.
		Dim drData As DataRow = Nothing

		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Using dtTable As DataTable = New DataTable("eaMobileNewAssetType")

						sdaAdapter.Fill(dtTable)

						If dtTable.Rows.Count > 0 Then
							drData = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

			GetDataRow = drData

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataRow: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' This returns every row as seen from inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' This returns sorted rows inside the caller's transaction; the clause is validated before
		' the command is created.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies equality filtering inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies equality filtering and a validated ORDER BY inside the caller's
		' transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies LIKE filtering for string values inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableLike = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataTable object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' This applies LIKE filtering and a validated ORDER BY inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableLikeSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' This returns a table by ID inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTable = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataTable object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long) As DataTable

		' This returns a table by ID with a validated ORDER BY, inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dtTable As DataTable

					dtTable = New DataTable("eaMobileNewAssetType")

					sdaAdapter.Fill(dtTable)

					GetDataTableSort = dtTable

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataTable: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' This returns every row as a DataSet inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' This returns a sorted DataSet inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered by equality, inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered by equality and sorted, inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered with LIKE for string values, inside the caller's
		' transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetLike = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


	''' <summary>
	''' Retrieve a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This returns a DataSet filtered with LIKE and sorted, inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			' adds the Order By statement at the end of the query
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSetLikeSort = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This returns a DataSet by ID inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetDataSet = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetDataSet: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the primary key values.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long) As DataSet

		' This is the same as GetDataSet by ID inside the caller's transaction.
		Try

			Dim strSQL As String
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecord = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This is the same as GetDataSet with parameters inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecord = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a DataSet object containing rows in the eaMobileNewAssetType table based on the given Where clause
	''' in the passed in parameters.
	''' </summary>
	''' <param name="scConnection">Connection to be used for the export</param>
	''' <param name="stTransaction">Transaction to be used for the export</param>
	Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' This is the same as GetDataSetLike inside the caller's transaction.
		Try

			Dim strSQL As String
			Dim spParam As SqlParameter
			Dim lstFilterFields As New List(Of String)
			strSQL = "SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType]"

			' Create the WHERE clause for each passed in parameter
			For Each spParam In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				'if passed string criteria, do LIKE matching by default
				If TypeOf spParam.Value Is String Then
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
				Else
					lstFilterFields.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
				End If

			Next

			' Only add the WHERE clause if there are filter fields
			If lstFilterFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFilterFields.ToArray(), " AND ")
			End If

			Using scSelect As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scSelect.Parameters.AddRange(aspParams)

				Using sdaAdapter As SqlDataAdapter = New SqlDataAdapter(scSelect)

					Dim dsDataSet As DataSet

					dsDataSet = New DataSet()

					sdaAdapter.Fill(dsDataSet, "eaMobileNewAssetType")

					GetRecordLike = dsDataSet

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.GetRecord: Error retrieving data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function


#End Region

#Region " Delete "

	''' <summary>
	''' This removes the row with the given ID using its own connection. An ID with no matching row
	''' deletes nothing and raises no error.
	''' </summary>
	Friend Overloads Shared Sub Delete(ByVal lngMobileNewAssetTypeID As Long)

		Try

			Dim strSQL As String
			strSQL = "DELETE FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scCon As SqlConnection = New SqlConnection(gConnectionString)

				scCon.Open()

				Using scCmd As SqlCommand = New SqlCommand(strSQL, scCon)

					' AddWithValue infers BigInt from the Long, matching the key type used
					' elsewhere in this class.
					scCmd.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

					' The count of affected rows is discarded, so the caller cannot tell from this
					' call whether a row existed.
					scCmd.ExecuteNonQuery()

				End Using

				scCon.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Delete: Error deleting data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngMobileNewAssetTypeID As Long)

		' This runs on the caller's open connection, which stays open, and it cannot run while a
		' transaction is pending on that connection.
		Try

			Dim strSQL As String
			strSQL = "DELETE FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection)

				scCmd.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				scCmd.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Delete: Error deleting data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileNewAssetTypeID As Long)

		' This runs inside the caller's transaction. The row is gone for good only when the caller
		' commits, and a rollback restores it.
		Try

			Dim strSQL As String
			strSQL = "DELETE FROM [eaMobileNewAssetType] WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID"

			Using scCmd As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

				scCmd.Parameters.AddWithValue("@MobileNewAssetTypeID", lngMobileNewAssetTypeID)

				scCmd.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.Delete: Error deleting data from table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

#Region " LookupDataRowFromTable "

	''' <summary>
	'''	Filters a DataTable to return a single DataRow based
	'''	on the passed in parameters.
	''' </summary>
	''' <param name="dtTable">The source data table.</param>
	''' <param name="aspParams">The parameters and their values.</param>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
									ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' This builds a DataTable.Select filter expression, not SQL; the parameters only lend
		' their names and values, and nothing is sent to the database. Each parameter becomes
		' "Column = value", and a row must satisfy all of them to match.
		Dim lstFilters As New List(Of String)

		Try

			For Each spParam As SqlClient.SqlParameter In aspParams
				' Further down, Substring(1) drops the first character of the name. A name without
				' the leading '@' would therefore lose a letter of its column name, so it is
				' refused here instead.
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				' A single quote ends a string literal in a filter expression, so each one is
				' doubled: a value of it's is written as 'it''s'. Whether case matters follows
				' dtTable.CaseSensitive, which is False unless the caller set it.
				If TypeOf spParam.Value Is String Then
					'Replace single quotes with two single quotes
					lstFilters.Add(spParam.ParameterName.Substring(1) & " = '" & (CStr(spParam.Value)).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					' CStr of a Boolean is "True" or "False", so the condition reads Column =
					' 'True' or Column = 'False'.
					lstFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					' The invariant culture fixes how the date is written, so the same value gives
					' the same filter text whatever culture the user runs under.
					lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					' Strings never reach this branch because the first one took them. Other
					' numeric values are written with the invariant culture, so 2.5 appears as 2.5
					' and not as 2,5 under a culture that uses a decimal comma.
					lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					' Every other type is refused, DBNull.Value included, so this lookup cannot
					' select rows whose column is NULL.
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & _
											spParam.ParameterName.Substring(1) & "]")
				End If

			Next

			' With no parameters the filter is an empty string, and Select returns every row of
			' dtTable.
			Dim drData() As DataRow = dtTable.Select(String.Join(" AND ", lstFilters.ToArray()))

			' When no row matches, the caller gets Nothing rather than an exception.
			If drData Is Nothing OrElse drData.Length = 0 Then
				LookupDataRowFromTable = Nothing
			Else
				' Only the first match is returned and any further matches are ignored, so the
				' filter should identify a single row.
				LookupDataRowFromTable = drData(0)
			End If

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			' A filter that Select cannot evaluate also arrives here, for example a parameter
			' named after a column that dtTable does not have.
			Throw New ApplicationException("clseaMobileNewAssetType.LookupDataRowFromTable: Error filtering data in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	'''	Filters a DataTable to return a DataTable object
	'''	based on the passed in parameters.
	''' </summary>
	''' <param name="dtTable">The source data table.</param>
	''' <param name="aspParams">The parameters and their values.</param>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
									ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' The filter rules are the same as in LookupDataRowFromTable, but every matching row is
		' copied into a new table instead of only the first being returned.
		Dim lstFilters As New List(Of String)

		Try

			' The result is created before the loop, so when nothing matches the caller gets an
			' empty DataTable, not Nothing. It starts with the columns of dtTable.
			LookupDataTableFromTable = dtTable.Clone()

			For Each spParam As SqlClient.SqlParameter In aspParams
				If spParam.ParameterName.StartsWith("@") = False Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
													spParam.ParameterName)
				End If

				' These branches mirror LookupDataRowFromTable exactly, so both lookups read the
				' same parameters the same way; a change to one should be made to the other.
				If TypeOf spParam.Value Is String Then
					'Replace single quotes with two single quotes
					lstFilters.Add(spParam.ParameterName.Substring(1) & " = '" & (CStr(spParam.Value)).Replace("'", "''") & "'")
				ElseIf TypeOf spParam.Value Is Boolean Then
					lstFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
				ElseIf TypeOf spParam.Value Is DateTime Then
					lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
				ElseIf IsNumeric(spParam.Value) Then
					lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
				Else
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & _
											spParam.ParameterName.Substring(1) & "]")
				End If

			Next

			' An empty parameter list selects every row of dtTable.
			Dim drData() As DataRow = dtTable.Select(String.Join(" AND ", lstFilters.ToArray()))

			If drData IsNot Nothing Then

				For Each drRow As DataRow In drData
					' ImportRow copies the row rather than moving it, so dtTable keeps all of its
					' rows unchanged.
					LookupDataTableFromTable.ImportRow(drRow)
				Next

			End If

		Catch ex As System.Threading.ThreadAbortException
			' Don't capture the  ThreadAbortException when a report is cancelled.
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clseaMobileNewAssetType.LookupDataTableFromTable: Error filtering data in table ""eaMobileNewAssetType"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region " OrderBy "

	''' <summary>
	''' Checks that an ORDER BY clause holds only column names, sort directions and commas.
	''' </summary>
	''' <param name="strOrderBy">The ORDER BY clause without the keywords.</param>
	Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String

		' Each sort term is either a bracketed name with no brackets inside or a run of word
		' characters. Either form may be dotted into further parts of the same kinds, and an
		' optional ASC or DESC follows after whitespace. "[NewAssetTypeBarcode] DESC" and
		' "eaMobileNewAssetType.NewCODuration" each match one term. "LEN(NewAssetTypeDescription)"
		' matches no term, because neither form allows parentheses.
		Const strColumn As String = "(\[[^\[\]]+\]|\w+)(\.(\[[^\[\]]+\]|\w+))*(\s+(ASC|DESC))?"

		' The anchors require the whole string to be one or more terms separated by commas, with
		' optional spaces around them. So "NewCODuration DESC, [AssetCategoryID]" passes, while an
		' empty string, a trailing comma or any text after the last term fails. IgnoreCase lets
		' "asc" and "Desc" through. Because \w also matches digits, an ordinal such as "2 DESC"
		' passes, and SQL Server then sorts by the second selected column, NewAssetTypeBarcode.
		' Nothing is caught before Regex.IsMatch, which would throw ArgumentNullException on a
		' null input.
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", RegexOptions.IgnoreCase) Then
			' Callers build their SQL by calling this first, so a rejected clause stops them
			' before any connection is opened or command is run. Their own catch blocks then wrap
			' this exception in a second ApplicationException. For Nothing the message simply ends
			' after the colon.
			Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
		End If

		' The text comes back exactly as given, with its case and surrounding whitespace, and is
		' concatenated directly after "ORDER BY".
		Return strOrderBy

	End Function

#End Region

End Class
