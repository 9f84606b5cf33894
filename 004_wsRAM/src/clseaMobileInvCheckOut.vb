' Reads and writes rows of the eaMobileInvCheckOut table through ADO.NET SqlClient and returns
' results as a DataRow, DataTable or DataSet; two lookup methods filter an already-loaded
' DataTable in memory instead. Most operations come in three forms: one that opens and closes its
' own connection from the shared gConnectionString, one that runs on an open connection the caller
' owns, and one that also joins the caller's SqlTransaction. Filtered reads and partial updates
' turn the names of the SqlParameter objects passed in into column names, and sorted reads pass
' their ORDER BY text through ValidateOrderBy first. Database failures surface as an
' ApplicationException naming the method, while ThreadAbortException passes through unchanged.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Friend and NotInheritable, and every member is Shared, so the class is never instantiated and
''' keeps no state of its own. The only state its methods share is gConnectionString plus whatever
''' connection or transaction a caller hands in, so the methods can be called in any order. Each
''' call builds its SQL text afresh from scratch.
''' </summary>
Friend NotInheritable Class clseaMobileInvCheckOut

#Region "Public Methods"

#Region "Insert Methods"


	''' <summary>
	''' Adds one row and returns the key the server generated for it. The insert and the identity
	''' read are two separate commands on one connection that this method opens and closes itself,
	''' so the caller needs no connection of its own. No transaction wraps the two commands, so if
	''' the identity read failed, the row inserted by the first command would stay in the table
	''' while the caller received only the exception.
	''' </summary>
	Friend Shared Function Insert(decContactID As Decimal _
								  , strMobileInvCheckOutAssetNo As String _
								  , dtMobileInvCheckOutDueDate As Date _
								  , dtMobileInvCheckOutScannedDate As Date _
								  , decMobileInvCheckOutQty As Decimal _
								  , strMobileInvCheckOutSite As String _
								  , strMobileInvCheckOutLocation As String _
								  ) As Decimal
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Returns:			The identity value of the new record
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variables [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' MobileInvCheckOutID is left out of the column list so the server assigns the key,
			' which is read back afterwards. Every @name in the VALUES list must have a matching
			' parameter added below, or the server rejects the statement because the variable is
			' undeclared.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' A fresh connection for this call only; the Using block disposes it even when a
			' statement throws, so an error never leaves a connection open. Both commands below
			' must share this one connection, because @@Identity only reports identity values
			' generated in the current session.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					With scCommand.Parameters
						' Types are set explicitly instead of being inferred. ContactID and the
						' quantity go as Decimal, the asset number, site and location as
						' non-Unicode VarChar, and both dates as DateTime. The DateTime range
						' begins in the year 1753, so an unset Date (Date.MinValue, year 1) fails
						' at execution with an out-of-range error; callers must pass real dates.
						.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
						.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
						.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
						.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
						.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
						.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
						.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
					End With

					' The count of affected rows is not looked at; a constraint violation or type
					' conversion problem arrives as a SqlException and is wrapped by the general
					' Catch below.
					scCommand.ExecuteNonQuery()
				End Using

				' Runs straight after the insert on the same open connection, which is what makes
				' @@Identity report the key just created rather than one from another session.
				Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
					' Assigning to the function name sets the return value. ExecuteScalar returns
					' an Object holding the numeric identity, and it is converted to Decimal on
					' assignment; for example, if the server gave the new row the key 1045, this
					' method returns 1045D.
					Insert = scCommand.ExecuteScalar
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown as it is, so it is never buried inside an
			' ApplicationException. This Catch has to stay above the general one, because Visual
			' Basic runs the first Catch whose type matches.
			Throw

		Catch ex As Exception
			' Any other failure is wrapped with the method name and the table name in front of the
			' original message, and the original exception is kept as InnerException. The caller
			' sees text such as "clseaMobileInvCheckOut.Insert: Error inserting record to table
			' "eaMobileInvCheckOut": " followed by the server's message, and should read
			' InnerException for the SqlException details.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Adds one row with a key the caller chooses instead of one the server generates, so nothing
	''' is read back and this Sub returns no value. It opens and closes its own connection, just
	''' like the identity-returning Insert. Anything the server refuses about the supplied key or
	''' values comes back wrapped in an ApplicationException.
	''' </summary>
	Friend Shared Sub Insert(decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate] 
		' **********************************************************************************
		Try
			Dim strSQL As String
			' This is the same statement as the generated-key insert, except that
			' MobileInvCheckOutID and its parameter lead both lists, so the stored key is exactly
			' decMobileInvCheckOutID.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@MobileInvCheckOutID, " _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' The private connection serves this one statement only. With no transaction involved,
			' the row is committed as soon as ExecuteNonQuery returns.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					With scCommand.Parameters
						' The key is typed Decimal, matching the Decimal used for
						' MobileInvCheckOutID in every update, read and delete in this class.
						.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
						.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
						.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
						.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
						.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
						.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
						.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
						.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
					End With

					' Nothing is read back, so a successful call is shown only by the absence of
					' an exception.
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts pass through unwrapped, exactly as in the other methods.
			Throw

		Catch ex As Exception
			' The message prefix names Insert for both the Function and the Sub overloads, so the
			' signature that failed has to be told apart from the stack trace.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Generated-key insert on a connection owned by the caller. This method neither opens nor
	''' closes the connection: it must already be open, and it stays open afterwards for the
	''' caller's next statement. If that connection has a local transaction pending, use the
	''' overload that takes the SqlTransaction, because SqlClient refuses to execute a command that
	''' lacks the pending transaction.
	''' </summary>
	Friend Shared Function Insert(scConnection As SqlConnection _
								  , decContactID As Decimal _
								  , strMobileInvCheckOutAssetNo As String _
								  , dtMobileInvCheckOutDueDate As Date _
								  , dtMobileInvCheckOutScannedDate As Date _
								  , decMobileInvCheckOutQty As Decimal _
								  , strMobileInvCheckOutSite As String _
								  , strMobileInvCheckOutLocation As String _
								 ) As Decimal
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Returns:			The identity value of the new record
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The SQL text is identical to the self-connecting generated-key insert; only where
			' the connection comes from differs.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' The command only borrows scConnection; disposing the command at End Using leaves the
			' caller's connection open and usable.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				With scCommand.Parameters
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' ExecuteNonQuery needs an open connection, unlike the adapter-based reads further
				' down. A closed scConnection therefore fails here with InvalidOperationException,
				' which the general Catch wraps.
				scCommand.ExecuteNonQuery()
			End Using

			' The identity is read on the caller's connection, which is the same session that just
			' ran the insert, so it reports this row's key.
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
				' Same conversion as before: the Object from ExecuteScalar becomes the Decimal
				' return value.
				Insert = scCommand.ExecuteScalar
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' On failure the caller's connection is left open, and it stays the caller's to close.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Explicit-key insert on a caller-owned connection that must already be open. The connection
	''' is left open afterwards, and no value is returned.
	''' </summary>
	Friend Shared Sub Insert(scConnection As SqlConnection _
							 , decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The column list includes MobileInvCheckOutID, so the caller's key value is stored as
			' given.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@MobileInvCheckOutID, " _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' No transaction is attached, so this fails if the caller's connection has a local
			' transaction pending; use the transaction overload in that case.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				With scCommand.Parameters
					.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' The row is committed on return unless the connection belongs to an outer scope
				' that manages commits some other way.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unwrapped.
			Throw

		Catch ex As Exception
			' Wrapped with the shared Insert prefix, and the original exception is kept as
			' InnerException.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Generated-key insert inside the caller's transaction. Both the insert and the identity read
	''' carry stTransaction. A later rollback by the caller removes the row, and the key returned
	''' here then names no stored row. The caller owns both the connection and the transaction, and
	''' must commit or roll back after this method returns or throws.
	''' </summary>
	Friend Shared Function Insert(scConnection As SqlConnection _
								  , stTransaction As SqlTransaction _
								  , decContactID As Decimal _
								  , strMobileInvCheckOutAssetNo As String _
								  , dtMobileInvCheckOutDueDate As Date _
								  , dtMobileInvCheckOutScannedDate As Date _
								  , decMobileInvCheckOutQty As Decimal _
								  , strMobileInvCheckOutSite As String _
								  , strMobileInvCheckOutLocation As String _
								 ) As Decimal
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Returns:			The identity value of the new record
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Same column list as the other generated-key inserts: the key column is left to the
			' server.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' stTransaction must be passed here: on a connection with a pending local transaction,
			' SqlClient throws if a command runs without it.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				With scCommand.Parameters
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' The inserted row is part of the caller's open transaction and is not committed
				' here.
				scCommand.ExecuteNonQuery()
			End Using

			' The identity query must join the same transaction for the same reason. It still
			' returns the key made by the insert above, because both commands run in one session.
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The Decimal conversion of the scalar result works the same way as in the other
				' generated-key overloads.
				Insert = scCommand.ExecuteScalar
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts pass through; the transaction is left exactly as it was.
			Throw

		Catch ex As Exception
			' A failure is wrapped but nothing is rolled back: the transaction stays open, and
			' whether to roll back is the caller's decision.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Explicit-key insert enlisted in the caller's transaction. Nothing is committed here, and the
	''' caller decides whether the row survives.
	''' </summary>
	Friend Shared Sub Insert(scConnection As SqlConnection _
							 , stTransaction As SqlTransaction _
							 , decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Insert()
		' Description:		Inserts a record into the [eaMobileInvCheckOut] database table
		' 
		' Notes:			Inserts the supplied data into a new record
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure inserting vaiable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The key column and parameter are included, as in the other explicit-key inserts.
			strSQL = "INSERT INTO [eaMobileInvCheckOut] (" _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & ") VALUES (" _
					 & "@MobileInvCheckOutID, " _
					 & "@ContactID, " _
					 & "@MobileInvCheckOutAssetNo, " _
					 & "@MobileInvCheckOutDueDate, " _
					 & "@MobileInvCheckOutScannedDate, " _
					 & "@MobileInvCheckOutQty, " _
					 & "@MobileInvCheckOutSite, " _
					 & "@MobileInvCheckOutLocation" _
					 & ")"

			' The transaction is attached so the command may run on a connection with that pending
			' transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				With scCommand.Parameters
					.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' The insert stays pending until the caller commits.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Unwrapped rethrow of thread aborts.
			Throw

		Catch ex As Exception
			' The error is wrapped, and the transaction is left for the caller to roll back or
			' commit.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Insert: Error inserting record to table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub


#End Region

#Region "Update Methods"


	''' <summary>
	''' Overwrites every non-key column of the row whose MobileInvCheckOutID equals
	''' decMobileInvCheckOutID, using its own connection. Callers must pass the full set of values,
	''' since a column they mean to keep is still rewritten with whatever is supplied. If no row has
	''' that key, the statement changes nothing and the method returns normally without any error.
	''' </summary>
	Friend Shared Sub Update(decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The key appears only in the WHERE clause and is never assigned, so the row keeps its
			' key. The other seven columns are all set from parameters.
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & "[ContactID] = @ContactID, " _
					 & "[MobileInvCheckOutAssetNo] = @MobileInvCheckOutAssetNo, " _
					 & "[MobileInvCheckOutDueDate] = @MobileInvCheckOutDueDate, " _
					 & "[MobileInvCheckOutScannedDate] = @MobileInvCheckOutScannedDate, " _
					 & "[MobileInvCheckOutQty] = @MobileInvCheckOutQty, " _
					 & "[MobileInvCheckOutSite] = @MobileInvCheckOutSite, " _
					 & "[MobileInvCheckOutLocation] = @MobileInvCheckOutLocation" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The connection is opened for this single update and committed as soon as the
			' statement completes.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					With scCommand.Parameters
						' @MobileInvCheckOutID is added first, but SqlClient binds text-command
						' parameters by name, so their order in the collection does not matter.
						.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
						.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
						.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
						.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
						.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
						.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
						.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
						.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
					End With

					' The changed-row count is discarded, so a key that matched nothing cannot be
					' told apart from a successful update.
					scCommand.ExecuteNonQuery()
				End Using
				' The connection is closed before End Using disposes it.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' The error is wrapped with the Update prefix, and the server error is kept as
			' InnerException.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Partial update: only the columns named by the supplied parameters are written, each set to
	''' its parameter's value, on the row with the given key, using its own connection. Each
	''' parameter name, minus its leading '@', is used as a column name, so the names must match the
	''' table's columns exactly. Parameters created without an explicit SqlDbType get their type
	''' inferred from their .NET value.
	''' </summary>
	Friend Shared Sub Update(decMobileInvCheckOutID As Decimal, ParamArray aspParams() As SqlParameter)
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Dim strSQL As String
		' Collects one "[column] = @column" assignment for each parameter, to form the SET list.
		Dim aList As New List(Of String)

		' The whole build, including name checking, sits inside Try, so even a bad parameter name
		' reaches the caller in the wrapped form.
		Try
			' Every name is checked before any connection is opened, so a bad name costs no round
			' trip to the server.
			For Each p As SqlParameter In aspParams
				' A name must start with '@' because the same text serves both as the SQL
				' parameter marker and, with the '@' removed, as the column name.
				If Not p.ParameterName.StartsWith("@") Then
					' This exception is caught by the general Catch below, so the caller receives
					' it wrapped once more, behind the Update prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' TrimStart removes only the leading '@'. For example, a parameter named
				' "@MobileInvCheckOutQty" holding 3 produces "[MobileInvCheckOutQty] =
				' @MobileInvCheckOutQty".
				aList.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
			Next

			' With two parameters, @MobileInvCheckOutSite and @MobileInvCheckOutQty, the text
			' becomes "UPDATE [eaMobileInvCheckOut] SET [MobileInvCheckOutSite] =
			' @MobileInvCheckOutSite, [MobileInvCheckOutQty] = @MobileInvCheckOutQty WHERE
			' [MobileInvCheckOutID] = @MobileInvCheckOutID".
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & String.Join(", ", aList.ToArray()) _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The method opens its own connection, only after the SQL text has been fully built.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key is added as its own Decimal parameter, separate from the ParamArray,
					' because the WHERE clause always refers to @MobileInvCheckOutID.
					scCommand.Parameters.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
					' The caller's parameter objects themselves are attached to this command, so
					' their values, types and sizes go to the server exactly as the caller built
					' them.
					scCommand.Parameters.AddRange(aspParams)
					' Columns not named in the ParamArray keep their stored values.
					scCommand.ExecuteNonQuery()
				End Using
				' The connection is closed here, and the Using block also disposes it on the error
				' path.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts pass through.
			Throw

		Catch ex As Exception
			' Server errors, such as a column name that does not exist in the table, come back
			' wrapped with the Update prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Full update of every non-key column, on a caller-owned connection that must already be open
	''' and is left open. If the connection has a pending transaction, the overload that accepts the
	''' transaction must be used instead.
	''' </summary>
	Friend Shared Sub Update(scConnection As SqlConnection _
							 , decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Same SET list as the self-connecting full update: all seven non-key columns are
			' written.
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & "[ContactID] = @ContactID, " _
					 & "[MobileInvCheckOutAssetNo] = @MobileInvCheckOutAssetNo, " _
					 & "[MobileInvCheckOutDueDate] = @MobileInvCheckOutDueDate, " _
					 & "[MobileInvCheckOutScannedDate] = @MobileInvCheckOutScannedDate, " _
					 & "[MobileInvCheckOutQty] = @MobileInvCheckOutQty, " _
					 & "[MobileInvCheckOutSite] = @MobileInvCheckOutSite, " _
					 & "[MobileInvCheckOutLocation] = @MobileInvCheckOutLocation" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The command borrows the caller's connection; disposing the command does not close
			' it.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				With scCommand.Parameters
					' Parameters bind by name, so the key being added first has no effect on the
					' statement.
					.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' The count of updated rows is ignored here too.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unwrapped.
			Throw

		Catch ex As Exception
			' On failure the caller's connection is left open.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Partial update on a caller-owned connection that must already be open and is left open. The
	''' SQL is built exactly as in the self-connecting partial update.
	''' </summary>
	Friend Shared Sub Update(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal, ParamArray aspParams() As SqlParameter)
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Dim strSQL As String
		' Holds the SET assignments, one for each supplied parameter.
		Dim aList As New List(Of String)

		Try
			' An empty ParamArray leaves this loop without adding anything.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught by the general Catch below and wrapped again.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The same name-to-column mapping: "@ContactID" becomes "[ContactID] =
				' @ContactID".
				aList.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
			Next

			' The list items are joined with ", " between them, in the order the parameters were
			' passed.
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & String.Join(", ", aList.ToArray()) _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The caller's connection is used as it is; no transaction is attached.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The key parameter is typed Decimal explicitly, as in every update.
				scCommand.Parameters.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
				' Every @name used in the SET text now has a matching parameter on the command.
				scCommand.Parameters.AddRange(aspParams)
				' Runs on the open connection; a closed connection throws
				' InvalidOperationException here.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Errors are wrapped with the Update prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Full update enlisted in the caller's transaction. The new values stay pending until the
	''' caller commits, and a rollback restores the previous values. Both the connection and the
	''' transaction stay open and remain the caller's responsibility.
	''' </summary>
	Friend Shared Sub Update(scConnection As SqlConnection _
							 , stTransaction As SqlTransaction _
							 , decMobileInvCheckOutID As Decimal _
							 , decContactID As Decimal _
							 , strMobileInvCheckOutAssetNo As String _
							 , dtMobileInvCheckOutDueDate As Date _
							 , dtMobileInvCheckOutScannedDate As Date _
							 , decMobileInvCheckOutQty As Decimal _
							 , strMobileInvCheckOutSite As String _
							 , strMobileInvCheckOutLocation As String _
							 )
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Try
			Dim strSQL As String
			' All seven non-key columns are rewritten, keyed on MobileInvCheckOutID.
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & "[ContactID] = @ContactID, " _
					 & "[MobileInvCheckOutAssetNo] = @MobileInvCheckOutAssetNo, " _
					 & "[MobileInvCheckOutDueDate] = @MobileInvCheckOutDueDate, " _
					 & "[MobileInvCheckOutScannedDate] = @MobileInvCheckOutScannedDate, " _
					 & "[MobileInvCheckOutQty] = @MobileInvCheckOutQty, " _
					 & "[MobileInvCheckOutSite] = @MobileInvCheckOutSite, " _
					 & "[MobileInvCheckOutLocation] = @MobileInvCheckOutLocation" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The transaction must be attached for the command to run on a connection with that
			' pending transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				With scCommand.Parameters
					' The key is added as Decimal, matching the key type used in the other
					' methods.
					.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
					.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
					.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckOutAssetNo
					.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutDueDate
					.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckOutScannedDate
					.Add("@MobileInvCheckOutQty", SqlDbType.Decimal).Value = decMobileInvCheckOutQty
					.Add("@MobileInvCheckOutSite", SqlDbType.VarChar).Value = strMobileInvCheckOutSite
					.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar).Value = strMobileInvCheckOutLocation
				End With

				' The change belongs to the caller's transaction and is not committed here.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Passed through unwrapped.
			Throw

		Catch ex As Exception
			' Nothing is rolled back on failure; that is left to the caller.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Partial update inside the caller's transaction. Only the columns named by the parameters are
	''' written, and nothing is committed until the caller commits.
	''' </summary>
	Friend Shared Sub Update(scConnection As SqlConnection _
							 , stTransaction As SqlTransaction _
							 , decMobileInvCheckOutID As Decimal _
							 , ParamArray aspParams() As SqlParameter _
							)
		' **********************************************************************************
		' Procedure:		Update()
		' Description:		Updates a record in the [eaMobileInvCheckOut] database table
		' 
		' Notes:			The data supplied will update the values stored against the passed
		'					PK value
		'
		' Created:			16/01/2023
		' Modification History:
		'
		' Date		Reason
		' 16/10/23	Updated procedure with variable [MobileInvCheckOutScannedDate]
		' **********************************************************************************
		Dim strSQL As String
		' Receives the "[column] = @column" fragments.
		Dim aList As New List(Of String)

		Try
			' Every parameter name is checked and converted before the command is created.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' The missing-'@' error is raised inside Try, so it reaches the caller wrapped
					' behind the Update prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' For example, "@MobileInvCheckOutLocation" produces "[MobileInvCheckOutLocation]
				' = @MobileInvCheckOutLocation".
				aList.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
			Next

			' The WHERE clause is fixed on the key, and only the SET list varies from call to
			' call.
			strSQL = "UPDATE [eaMobileInvCheckOut] SET " _
					 & String.Join(", ", aList.ToArray()) _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The command joins the caller's transaction on the caller's connection.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The key parameter is added separately from the caller's list.
				scCommand.Parameters.Add("@MobileInvCheckOutID", SqlDbType.Decimal).Value = decMobileInvCheckOutID
				' The caller's parameter objects supply the values for the SET list.
				scCommand.Parameters.AddRange(aspParams)
				' The update stays pending inside the transaction.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' The wrapped error leaves the transaction open for the caller.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Update: Error updating record in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "GetDataRow Methods"


	''' <summary>
	''' Returns the first row of an unfiltered read of the whole table, or Nothing when the table is
	''' empty. There is no ORDER BY, so the server decides which row comes first, and callers should
	''' not count on any particular record. Every row is loaded into memory before the first one is
	''' picked.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow.
		'
		' Returns:			DataRow
		' Created:			16/01/2023
		' **********************************************************************************

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' This is the same eight-column list used by every read in this class, so every
			' returned row, table and set has these columns in this order.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' The method opens its own connection for this read.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaMobileInvCheckOut")
							' Fill builds the eight columns from the result schema and loads every
							' returned row.
							sdaAdapter.Fill(dtTable)
							' An empty result leaves drData as Nothing, and Nothing is what the
							' caller receives.
							If (dtTable.Rows.Count > 0) Then
								' Only the first row is kept; any further rows are dropped along
								' with the rest of the table.
								drData = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				' The connection is closed once the data is in memory.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Read errors carry the GetDataRow prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' This is reached only when no exception occurred, and returns either the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Returns the first row whose columns equal every supplied parameter value, or Nothing when no
	''' row matches. The conditions are joined with AND, so each extra parameter narrows the match.
	''' With no parameters there is no WHERE clause, and the call behaves like the parameterless
	''' GetDataRow.
	''' </summary>
	Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow.
		'
		' Returns:			DataRow
		' Created:			16/01/2023
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Collects one equality condition for each parameter.
			Dim aList As New List(Of String)

			' The WHERE clause, if any, is appended to this base select below.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Every name is checked for its leading '@' before any SQL runs.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Thrown inside Try, so this error reaches the caller wrapped behind the
					' GetDataRow prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Trim removes '@' from both ends of the name, so "@ContactID" produces
				' "[ContactID] = @ContactID". Under the usual ANSI_NULLS setting, a parameter
				' holding DBNull.Value matches no rows, because NULL = NULL is not true.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			' Skipped when no parameters were given, so the statement never ends in a bare WHERE.
			If aList.Count > 0 Then
				' Join here is the Visual Basic Strings.Join. The parameters @ContactID and
				' @MobileInvCheckOutSite give " WHERE [ContactID] = @ContactID AND
				' [MobileInvCheckOutSite] = @MobileInvCheckOutSite".
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' The method opens its own connection after the SQL text is complete.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The same parameter objects that the WHERE text refers to are attached, so
					' every @name has a value.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaMobileInvCheckOut")
							' All matching rows are loaded, although only the first is returned.
							sdaAdapter.Fill(dtTable)
							If (dtTable.Rows.Count > 0) Then
								' Which matching row counts as first is up to the server, since
								' the statement has no ORDER BY.
								drData = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns Nothing when nothing matched.
		Return drData

	End Function

	''' <summary>
	''' Works like GetDataRow with parameters, except that parameters holding a String are compared
	''' with LIKE, so the caller can put % and _ wildcards in the value. Non-string values,
	''' including numbers and dates, are still compared with '='. Returns the first matching row, or
	''' Nothing.
	''' </summary>
	Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRowLike()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow.
		'
		' Returns:			DataRow
		' Created:			16/01/2023
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Collects one condition per parameter, either LIKE or '='.
			Dim aList As New List(Of String)

			' The base select has no filter; the conditions are appended below.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is examined in the order it was passed.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught by the general Catch and wrapped.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The comparison is chosen by the runtime type of the value, not by the
				' parameter's SqlDbType. A parameter typed VarChar but holding a Decimal therefore
				' still gets '='.
				If TypeOf p.Value Is String Then
					' For example, @MobileInvCheckOutAssetNo set to "A12%" produces
					' "[MobileInvCheckOutAssetNo] LIKE @MobileInvCheckOutAssetNo" and matches
					' every asset number starting with A12. A value with no wildcard matches only
					' that exact text, and a % or _ inside the value always acts as a wildcard.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Numbers, dates, Booleans and DBNull values fall through to an exact-match
					' comparison.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			' With no parameters there is no WHERE clause, so the first row of the whole table
			' comes back.
			If aList.Count > 0 Then
				' Conditions are joined with AND, so a row must satisfy every LIKE and every
				' equality at once.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's parameters supply the patterns and values that the clause
					' refers to.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaMobileInvCheckOut")
							' Every matching row is loaded first.
							sdaAdapter.Fill(dtTable)
							If (dtTable.Rows.Count > 0) Then
								' Only the first matching row is handed back.
								drData = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' The message uses the GetDataRow prefix for this method too.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns either the row or Nothing.
		Return drData

	End Function


	''' <summary>
	''' Reads the row whose key equals decMobileInvCheckOutID, using its own connection, and returns
	''' Nothing when no row has that key.
	''' </summary>
	Friend Shared Function GetDataRow(decMobileInvCheckOutID As Decimal) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataRow
		' Created:			16/01/2023
		' **********************************************************************************

		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' The filter is fixed on the key column, so no parameter names are read from the
			' caller.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The method opens its own connection for this lookup.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' AddWithValue infers SqlDbType.Decimal from the Decimal argument, matching
					' the explicit Decimal used for the key elsewhere.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dtTable As New DataTable("eaMobileInvCheckOut")
							' Fill brings back the row for that key, if one exists.
							sdaAdapter.Fill(dtTable)
							' Only the first returned row is used, so at most one row comes back
							' from this method.
							If (dtTable.Rows.Count > 0) Then
								drData = dtTable.Rows(0)
							End If
						End Using
					End Using
				End Using
				' The connection is closed after the read.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Errors carry the GetDataRow prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns Nothing when the key was not found.
		Return drData

	End Function

#End Region

#Region "GetDataTable Methods"


	''' <summary>
	''' Loads every row of the table into a new DataTable, using its own connection. An empty table
	''' yields a DataTable with the eight columns and zero rows, never Nothing.
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted, so the row order is whatever the server returns.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Declared outside the Using blocks so it outlives them and can be returned. The table
			' is not disposed here; it belongs to the caller.
			Dim dtTable As DataTable
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' The TableName is eaMobileInvCheckOut, the same name the DataSet methods
						' give their table.
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Loads the whole table into memory in one go.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' The Using blocks have already closed the connection by the time the table is
			' returned.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Errors carry the GetDataTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns the same full read as GetDataTable, sorted on the server by strOrderBy. strOrderBy
	''' must be one or more column names, each optionally followed by ASC or DESC; ValidateOrderBy
	''' rejects anything else, including Nothing and an empty string, so there is no unsorted
	''' fallback. For example, "MobileInvCheckOutDueDate DESC, ContactID" lists the latest due dates
	''' first and orders ties by ContactID ascending.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' ValidateOrderBy runs while the string is being built, before any connection opens,
			' so an invalid sort never reaches the server. Its exception is caught below and
			' reaches the caller wrapped behind the GetDataTable prefix.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			' This table is returned to the caller and is never disposed here.
			Dim dtTable As DataTable
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Rows arrive in the validated sort order.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' The connection is already closed when the table is returned.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' This prefix reads GetDataTable even though the method is GetDataTableSort.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Returns, as a new DataTable, every row whose columns equal all the supplied parameter
	''' values. No match gives an empty table, and no parameters give the whole table.
	''' </summary>
	Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Collects the equality conditions.
			Dim aList As New List(Of String)

			' The filter conditions are added after this base select.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Every parameter is checked and turned into a condition in the order it was passed.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped by the general Catch like any other error.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The column name comes from the parameter name, so "@MobileInvCheckOutLocation"
				' produces "[MobileInvCheckOutLocation] = @MobileInvCheckOutLocation". A name that
				' is not a column of this table fails on the server with an invalid-column error,
				' which is wrapped below.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			' A WHERE clause is added only when there is at least one condition.
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			' The method opens its own connection for the read.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Attaches the caller's parameters so every @name in the WHERE clause is
					' bound.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Loads all matching rows.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns an empty table, not Nothing, when no row matches.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Filtered read with a validated sort on the server. The WHERE clause is built from the
	''' parameters exactly as in GetDataTable, and the ORDER BY is appended after it.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Checks and converts each parameter before the sort is validated.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught and wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The same '@'-stripping rule as the other filtered reads.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Appended after the WHERE clause because SQL requires ORDER BY to come last. With no
			' parameters the statement is just the full select followed by ORDER BY.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The caller's parameter values are bound to the conditions.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Matching rows arrive already sorted.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the sorted, filtered table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the mixed LIKE and '=' conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked and converted in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Raised inside Try, so the caller receives it wrapped.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The choice is made for each parameter separately, so one call can mix LIKE
				' conditions and exact matches.
				If TypeOf p.Value Is String Then
					' The string value is used as the LIKE pattern.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' A non-string value needs an exact match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			' With no parameters, the whole table is returned.
			If aList.Count > 0 Then
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The patterns and values travel as parameters and are never written into the
					' SQL text.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Fills the result with every row that satisfies all the conditions.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns an empty table when nothing matches.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filter with a validated ORDER BY added. The sort text goes first in the argument
	''' list, ahead of the ParamArray, as in every Sort overload.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Collects the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes either a LIKE or an equality condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Only String values are matched as patterns.
				If TypeOf p.Value Is String Then
					' Wildcards come from the caller's value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for values that are not strings.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			' The WHERE clause is added only when there are conditions.
			If aList.Count > 0 Then
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Validated before the connection opens; an invalid sort throws and is wrapped.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's parameters.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Returns the filtered rows in the requested order.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' The returned table belongs to the caller.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Loads the row with the given key into a DataTable. The result has zero rows when the key is
	''' absent and at most one row otherwise, and the eight columns are present either way.
	''' </summary>
	Friend Shared Function GetDataTable(decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dtTable As DataTable
			' The method opens its own connection for the lookup.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key type is inferred as Decimal from the argument.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Fill loads the matching row, if one exists.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns an empty table rather than Nothing when the key is absent.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup with an ORDER BY appended. strOrderBy is still validated, so an invalid sort
	''' string throws even though the key filter leaves at most a single row to sort.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String _
										   , decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The ORDER BY comes straight after the key condition.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			' The method opens its own connection for the lookup.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key parameter is bound with its Decimal type inferred.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dtTable = New DataTable("eaMobileInvCheckOut")
						' Loads whatever the key matched.
						sdaAdapter.Fill(dtTable)
					End Using
				End Using
				scConnection.Close()
			End Using
			' The connection is already closed when the table is returned.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


#End Region

#Region "GetDataSet Methods"


	''' <summary>
	''' Loads the whole table into a new DataSet as a single DataTable named eaMobileInvCheckOut.
	''' Callers reach it by that name or as Tables(0); an empty table still appears in the set with
	''' zero rows.
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Declared outside the Using blocks so it can be returned once they have closed.
			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						' A new DataSet on every call, so earlier results held by the caller are
						' never changed.
						dsDataset = New DataSet
						' The second argument names the table that Fill creates inside the
						' DataSet; without it SqlDataAdapter would use its default name "Table".
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' The connection is closed before the set is returned.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataSet prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns the whole table as a DataSet, sorted by the validated strOrderBy. Bracketed or
	''' dotted column names are accepted, such as "[MobileInvCheckOutSite],
	''' MobileInvCheckOutLocation desc", since ValidateOrderBy ignores case.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The sort text is validated while the statement is built, before any connection
			' opens.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The adapter runs the sorted select.
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataset = New DataSet
						' The rows land in the table named eaMobileInvCheckOut in the order the
						' server sorted them.
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the sorted set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' An invalid sort string also surfaces behind this GetDataSet prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Returns, as a DataSet, the rows whose columns equal every supplied parameter value. An empty
	''' ParamArray gives the whole table.
	''' </summary>
	Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter name is checked before any SQL is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' For example, "@MobileInvCheckOutQty" holding 5 produces "[MobileInvCheckOutQty]
				' = @MobileInvCheckOutQty", matching rows whose quantity is exactly 5.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's values to the conditions.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataset = New DataSet
						' Loads the matching rows into the named table.
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' The set always contains the table, which may have zero rows.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Filtered DataSet read with a validated sort appended after the WHERE clause.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Checks and converts each parameter in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same '@'-stripping as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The WHERE clause is added only when there is at least one condition.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' The sort is validated after the filter is built and before the connection opens.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's values.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataset = New DataSet
						' Loads the sorted matches into the named table.
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Returns a DataSet of the rows matching the parameters, comparing String values with LIKE and
	''' all others with '='. An empty ParamArray returns the whole table.
	''' </summary>
	Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the mixed conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked and converted in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The choice depends only on whether the value is a String at run time.
				If TypeOf p.Value Is String Then
					' Wildcards in the value decide how widely it matches; "%" on its own matches
					' every non-null value in that column.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' All other values need an exact match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The patterns travel as parameter values and are never written into the SQL
					' text.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataset = New DataSet
						' Loads the matches into the named table.
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set, whose table may be empty.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered DataSet read with a validated sort.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes either a LIKE or an equality condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' String values are matched as patterns.
				If TypeOf p.Value Is String Then
					' The caller supplies any % or _ wildcards inside the value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for values that are not strings.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' ORDER BY is appended last, after the sort text has been validated.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's values.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataset = New DataSet
						' Loads the sorted matches.
						sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Loads the row with the given key into a DataSet. When the key is absent the set still holds
	''' the eaMobileInvCheckOut table with zero rows, so callers test the row count rather than
	''' checking for Nothing.
	''' </summary>
	Friend Shared Function GetDataSet(decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			' The method opens its own connection for the lookup.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The Decimal key type is inferred from the argument.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataSet = New DataSet
						' Loads at most the matching row into the named table.
						sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataSet with a validated ORDER BY appended after the key condition.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String _
										 , decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' An invalid sort string throws during this build, before the key is ever used.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataSet As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key parameter is bound.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataSet = New DataSet
						' Loads the row, if any.
						sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


#End Region

#Region "GetRecord Methods"

	''' <summary>
	''' Loads the row with the given key into a DataSet. When the key is absent it returns a set
	''' whose eaMobileInvCheckOut table has no rows, not Nothing.
	''' </summary>
	Friend Shared Function GetRecord(decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Selects all eight columns for the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			' The method opens its own connection.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the key, with Decimal inferred.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataSet = New DataSet
						' The table inside the set is named eaMobileInvCheckOut.
						sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetRecord prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Returns a DataSet of the rows whose columns equal every supplied parameter value, or the
	''' whole table when no parameters are given.
	''' </summary>
	Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked before the statement is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught below and wrapped behind the GetRecord prefix.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' For example, "@MobileInvCheckOutAssetNo" holding "A120" produces
				' "[MobileInvCheckOutAssetNo] = @MobileInvCheckOutAssetNo", an exact text match.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's values.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataSet = New DataSet
						' Loads every match.
						sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


	''' <summary>
	''' Returns a DataSet of the matching rows, comparing String values with LIKE and other values
	''' with '='. An empty ParamArray returns the whole table.
	''' </summary>
	Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecordLike()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition in the order given.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become patterns, and all other types need equality.
				If TypeOf p.Value Is String Then
					' The caller's % and _ wildcards are honoured.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Binds the caller's values.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						dsDataSet = New DataSet
						' Loads the matches.
						sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
					End Using
				End Using
				scConnection.Close()
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetRecord prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Connection Methods"

	''' <summary>
	''' Returns the first row of the whole table, read on the caller's connection, or Nothing when
	''' the table is empty. SqlDataAdapter.Fill opens a closed connection for the read and closes it
	''' again, and leaves an open connection open, so either state works. If the connection has a
	''' pending transaction, use the transaction overload instead, because SqlClient will not run
	''' the command without that transaction.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow using the supplied connection.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' The same eight columns, with no filter and no ORDER BY.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' The command borrows the caller's connection and never disposes it.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Fill restores the connection to the state it was in before the call.
						sdaAdapter.Fill(dtTable)
						' An empty table leaves drData as Nothing.
						If (dtTable.Rows.Count > 0) Then
							' Only the first row is returned.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Errors carry the GetDataRow prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Returns the first row matching every supplied parameter on the caller's connection, or
	''' Nothing when nothing matches. With no parameters it returns the first row of the whole
	''' table.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow using the supplied connection.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked before the statement is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped by the general Catch.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' "@MobileInvCheckOutSite" produces "[MobileInvCheckOutSite] =
				' @MobileInvCheckOutSite".
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values to the conditions.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Fill opens the connection for this read if the caller left it closed.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' Takes the first match.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Returns the first matching row on the caller's connection, comparing String values with LIKE
	''' and all others with '='. Returns Nothing when nothing matches.
	''' </summary>
	Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRowLike()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow using the supplied connection.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked and converted in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The runtime type of the value chooses between LIKE and '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards define the pattern.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for values that are not strings.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the patterns and values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads the matching rows.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' Only the first match is returned.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Reads the row with the given key on the caller's connection, and returns Nothing when the
	''' key is absent. A closed connection is opened and closed again by Fill.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Using scCommand As New SqlCommand(strSQL, scConnection)
				' The key is bound as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads the row, if it exists.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' At most one row comes back from this method.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Loads the whole table into a new DataTable on the caller's connection. The connection may be
	''' open or closed, and it is left in the same state.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			Dim dtTable As DataTable
			' The command borrows the caller's connection.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Fill opens and closes a closed connection by itself.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table, which may have zero rows but is never Nothing.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Full read sorted by the validated strOrderBy, on the caller's connection. As in every Sort
	''' overload, the sort text comes before the connection in the argument list.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The ORDER BY text is validated while the statement is built.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			' Runs on the caller's connection.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted rows.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the sorted table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataTable on the caller's connection. No parameters gives the
	''' whole table, and no match gives an empty table.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the equality conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught below and wrapped.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' For example, "@MobileInvCheckOutDueDate" holding a Date produces
				' "[MobileInvCheckOutDueDate] = @MobileInvCheckOutDueDate", matching only that
				' exact date and time.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads every match.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read with a validated sort, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked before the SQL is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same '@'-stripping rule.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The WHERE clause is added only when there is at least one condition.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' The sort comes after the filter and is validated before the command runs.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted matches.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataTable on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes either a LIKE or an equality condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Only runtime String values are matched as patterns.
				If TypeOf p.Value Is String Then
					' For example, "%-02" in @MobileInvCheckOutLocation matches locations ending
					' in -02.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' All other values need an exact match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads every match.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read with a validated sort, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is converted in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions.
				If TypeOf p.Value Is String Then
					' The pattern comes from the value, including any wildcards.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Everything else is an exact match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Validated, then appended after the filter.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted matches.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataTable on the caller's connection. The result has
	''' zero rows when the key is absent.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the row, if any.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataTable with a validated ORDER BY, on the caller's connection. An
	''' invalid sort string throws even though at most one row can match.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The sort text is validated before the command is created.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the row, if any.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the whole table into a new DataSet on the caller's connection. The set holds one table
	''' named eaMobileInvCheckOut.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			Dim dsDataset As DataSet
			' Runs on the caller's connection, in whatever state it is in.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Fill creates the named table inside the new set.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataSet prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Full read sorted by the validated strOrderBy, returned as a DataSet, on the caller's
	''' connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The sort text is validated during the build.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			' Runs on the caller's connection.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted rows into the named table.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataSet on the caller's connection. No parameters gives the
	''' whole table.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Caught below and wrapped.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' For example, "@ContactID" holding 42D produces "[ContactID] = @ContactID",
				' giving the rows for contact 42.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered, validated-sort read into a DataSet on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same name-to-column rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Validated and appended after the WHERE clause.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataSet on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked and converted.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The value's runtime type chooses LIKE or '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards shape the match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read with a validated sort, into a DataSet, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions.
				If TypeOf p.Value Is String Then
					' The pattern is taken from the value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' All other values need an exact match.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' The sort is validated and appended last.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataSet on the caller's connection. An absent key
	''' leaves the set's table empty.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the row, if any.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataSet with a validated ORDER BY, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The sort text is validated before the command runs.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the row, if any.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataSet on the caller's connection. When the key is
	''' absent the table inside is empty rather than the set being Nothing.
	''' </summary>
	Friend Shared Function GetRecord(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Selects all columns for the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the row, if any.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetRecord prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataSet on the caller's connection. No parameters returns the
	''' whole table.
	''' </summary>
	Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked before the SQL is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped by the general Catch.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same '@'-stripping rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataSet on the caller's connection.
	''' </summary>
	Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecordLike()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions, and everything else uses '='.
				If TypeOf p.Value Is String Then
					' The caller supplies any wildcards in the value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Transaction Methods"

	''' <summary>
	''' Returns the first row of the whole table, read inside the caller's transaction, or Nothing
	''' when the table is empty. Because the read runs in that transaction, it sees rows the
	''' transaction has inserted or changed but not yet committed. The connection must be the one
	''' the transaction was started on.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow within the supplied transaction.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Attaching stTransaction is what lets this command run on a connection that has a
			' pending transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads every row visible to the transaction.
						sdaAdapter.Fill(dtTable)
						' An empty table leaves drData as Nothing.
						If (dtTable.Rows.Count > 0) Then
							' Only the first row is returned.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' On failure the transaction is left open for the caller to handle.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Returns the first row matching every supplied parameter, read inside the caller's
	''' transaction, or Nothing when nothing matches.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow within the supplied transaction.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked before the SQL is built.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same name-to-column rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' The command joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads the matching rows, including uncommitted rows from this
						' transaction.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' Takes the first match.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Returns the first matching row inside the caller's transaction, comparing String values with
	''' LIKE and others with '='.
	''' </summary>
	Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			GetDataRowLike()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow within the supplied transaction.
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' The runtime type of the value chooses between LIKE and '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards apply.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Runs inside the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads the matching rows.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' Returns only the first match.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Reads the row with the given key inside the caller's transaction. Returns Nothing when the
	''' key is absent, which includes a row this transaction has already deleted but not yet
	''' committed.
	''' </summary>
	Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal) As DataRow
		' **********************************************************************************
		' Function:			GetDataRow()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datarow for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataRow
		' **********************************************************************************
		Dim drData As DataRow = Nothing

		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dtTable As New DataTable("eaMobileInvCheckOut")
						' Loads the row, if any.
						sdaAdapter.Fill(dtTable)
						If (dtTable.Rows.Count > 0) Then
							' At most one row comes back from this method.
							drData = dtTable.Rows(0)
						End If
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataRow: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

		' Returns the row or Nothing.
		Return drData

	End Function

	''' <summary>
	''' Loads the whole table into a new DataTable inside the caller's transaction, including the
	''' transaction's own uncommitted changes.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			Dim dtTable As DataTable
			' The transaction is attached so the command can run on its connection.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads every row visible to the transaction.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataTable prefix, and the transaction is left open.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Full read sorted by the validated strOrderBy, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Validated during the build, before the command exists.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted rows.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataTable inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter name is checked in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same name-to-column rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads every match.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read with a validated sort, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked and converted.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same '@'-stripping rule.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Appended after the WHERE clause once validated.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted matches.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataTable inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions.
				If TypeOf p.Value Is String Then
					' The pattern comes from the value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the matches.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read with a validated sort, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted datatable
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions, and everything else uses '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards apply.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Validated, then appended last.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the sorted matches.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataTable inside the caller's transaction. An empty
	''' table means no row has that key as seen by the transaction.
	''' </summary>
	Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTable()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dtTable As DataTable
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the row, if any.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataTable with a validated ORDER BY, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal) As DataTable
		' **********************************************************************************
		' Function:			GetDataTableSort()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					datatable for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataTable
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The sort text is validated before the command runs.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dtTable As DataTable
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dtTable = New DataTable("eaMobileInvCheckOut")
					' Loads the row, if any.
					sdaAdapter.Fill(dtTable)
				End Using
			End Using
			' Returns the table.
			Return dtTable

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataTable: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the whole table into a new DataSet inside the caller's transaction. The single table
	''' is named eaMobileInvCheckOut.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Unfiltered and unsorted.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			Dim dsDataset As DataSet
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Creates and fills the named table in the set.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetDataSet prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Full read sorted by the validated strOrderBy, returned as a DataSet, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns all records from [eaMobileInvCheckOut] as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Validated during the build.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted rows.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataSet inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same name-to-column rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read with a validated sort, into a DataSet, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter is checked.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same '@'-stripping rule.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Appended after the filter once validated.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataSet inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLike()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions.
				If TypeOf p.Value Is String Then
					' The pattern comes from the value.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read with a validated sort, into a DataSet, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetDataSetLikeSort()
		' Description:		Returns the records from [eaMobileInvCheckOut] that match the
		'					supplied parameters as a sorted dataset
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions, and everything else uses '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards apply.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			' Validated, then appended last.
			strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

			Dim dsDataset As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataset = New DataSet
					' Loads the sorted matches.
					sdaAdapter.Fill(dsDataset, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataset

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataSet inside the caller's transaction. An absent
	''' key leaves the set's table empty.
	''' </summary>
	Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetDataSet()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The filter is fixed on the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key as a Decimal.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the row, if any.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetDataSet: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Loads the row with the given key into a DataSet inside the caller's transaction, returning a
	''' set with an empty table when the key is absent.
	''' </summary>
	Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns a populated data record from [eaMobileInvCheckOut] as a 
		'					dataset for the row with the PK supplied.
		'
		' Parameters:		decMobileInvCheckOutID - The value of the PK of the row to load
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Selects all columns for the key.
			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]" _
					 & " WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			Dim dsDataSet As DataSet
			' Joins the caller's transaction.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the row, if any.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the GetRecord prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Equality-filtered read into a DataSet inside the caller's transaction. No parameters returns
	''' the whole table.
	''' </summary>
	Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecord()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each name is checked in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Wrapped below.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Uses the same name-to-column rule as the other equality filters.
				aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE-style filtered read into a DataSet inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
		' **********************************************************************************
		' Function:			GetRecordLike()
		' Description:		Returns the data records from [eaMobileInvCheckOut] that match
		'					the supplied parameters as a dataset.
		'
		' Returns:			DataSet
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Holds the conditions.
			Dim aList As New List(Of String)

			strSQL = "SELECT " _
					 & "[MobileInvCheckOutID], " _
					 & "[ContactID], " _
					 & "[MobileInvCheckOutAssetNo], " _
					 & "[MobileInvCheckOutDueDate], " _
					 & "[MobileInvCheckOutScannedDate], " _
					 & "[MobileInvCheckOutQty], " _
					 & "[MobileInvCheckOutSite], " _
					 & "[MobileInvCheckOutLocation]" _
					 & " FROM [eaMobileInvCheckOut]"

			' Each parameter becomes a condition.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				' Strings become LIKE conditions, and everything else uses '='.
				If TypeOf p.Value Is String Then
					' The caller's wildcards apply.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' Exact match for non-string values.
					aList.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next
			If aList.Count > 0 Then
				' The conditions are joined with AND.
				strSQL &= " WHERE " & Join(aList.ToArray(), " AND ")
			End If

			Dim dsDataSet As DataSet
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the caller's values.
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					dsDataSet = New DataSet
					' Loads the matches.
					sdaAdapter.Fill(dsDataSet, "eaMobileInvCheckOut")
				End Using
			End Using
			' Returns the set.
			Return dsDataSet

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New System.ApplicationException("clseaMobileInvCheckOut.GetRecord: Error retrieving data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Delete Methods"


	''' <summary>
	''' Removes the row with the given key, using its own connection; the deletion is committed when
	''' the statement finishes. A key that matches no row deletes nothing, and no error is raised.
	''' </summary>
	Friend Shared Sub Delete(decMobileInvCheckOutID As Decimal)
		' **********************************************************************************
		' Procedure:		Delete()
		' Description:		Deletes a record in the [eaMobileInvCheckOut] database table
		'
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' Only the key is used to pick the row, so at most the rows carrying that key are
			' removed.
			strSQL = "DELETE FROM [eaMobileInvCheckOut] WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' The method opens a connection for this single statement.
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				Using scCommand As New SqlCommand(strSQL, scConnection)
					' The key type is inferred as Decimal from the argument.
					scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
					' The deleted-row count is ignored, so callers cannot tell from this call
					' whether anything was removed.
					scCommand.ExecuteNonQuery()
				End Using
				' Closed before the Using block disposes it.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts are not wrapped.
			Throw

		Catch ex As Exception
			' Errors carry the Delete prefix; a constraint that blocks the deletion shows up as
			' the inner SqlException.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Delete: Error deleting data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub


	''' <summary>
	''' Deletes by key on a caller-owned connection, which must already be open because
	''' ExecuteNonQuery does not open it. The connection is left open afterwards.
	''' </summary>
	Friend Shared Sub Delete(scConnection As SqlConnection, decMobileInvCheckOutID As Decimal)
		' **********************************************************************************
		' Procedure:		Delete()
		' Description:		Deletes a record in the [eaMobileInvCheckOut] database table
		'
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The same key-only DELETE statement.
			strSQL = "DELETE FROM [eaMobileInvCheckOut] WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' No transaction is attached; use the transaction overload if one is pending on this
			' connection.
			Using scCommand As New SqlCommand(strSQL, scConnection)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				' The row count is ignored here too.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Rethrown unwrapped.
			Throw

		Catch ex As Exception
			' The caller's connection stays open on failure.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Delete: Error deleting data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Deletes by key inside the caller's transaction. The row disappears only when the caller
	''' commits, and a rollback restores it.
	''' </summary>
	Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, decMobileInvCheckOutID As Decimal)
		' **********************************************************************************
		' Procedure:		Delete()
		' Description:		Deletes a record in the [eaMobileInvCheckOut] database table
		'
		' Created:			16/01/2023
		' **********************************************************************************
		Try
			Dim strSQL As String
			' The same key-only DELETE statement.
			strSQL = "DELETE FROM [eaMobileInvCheckOut] WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

			' Joins the caller's transaction so the command can run on its connection.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' Binds the key.
				scCommand.Parameters.AddWithValue("@MobileInvCheckOutID", decMobileInvCheckOutID)
				' The deletion stays pending in the transaction.
				scCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Thread aborts pass through.
			Throw

		Catch ex As Exception
			' Nothing is rolled back here; that decision is left to the caller.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.Delete: Error deleting data from table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Lookup Methods"


	''' <summary>
	''' Filters a DataTable the caller already holds, in memory and without touching the database,
	''' and returns the first row matching every parameter, or Nothing. Each parameter becomes a
	''' DataColumn expression condition written as a literal, and the conditions are joined with
	''' AND. With no parameters the filter string is empty, and DataTable.Select then returns all
	''' rows, so the first row of the table comes back.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(dtTable As DataTable _
												  , ParamArray aspParams() As SqlParameter) As DataRow
		' **********************************************************************************
		' Function:			LookupDataRowFromTable()
		' Description:		Looks up a value from the passed datatable
		'
		' Returns:			DataRow
		' Created:			16/01/2023
		' **********************************************************************************
		Dim aList As New List(Of String)
		' Receives the array that DataTable.Select returns.
		Dim drResults() As DataRow

		Try
			' The value types are tested in a fixed order: String, then Boolean, then Date, then
			' numeric.
			For Each p As SqlParameter In aspParams
				' The name must start with '@' because Substring(1) below removes exactly one
				' leading character.
				If Not p.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				If TypeOf p.Value Is String Then
					' Strings are quoted, and embedded quotes are doubled so they cannot end the
					' literal early. For example, @MobileInvCheckOutSite holding O'Neil produces
					' "MobileInvCheckOutSite = 'O''Neil'". Column names are not bracketed, so they
					' must be plain identifiers; a numeric-looking string such as "12" is still
					' compared as text because this branch comes first.
					aList.Add(p.ParameterName.Substring(1) & " = '" & CStr(p.Value).Replace("'", "''") & "'")
				ElseIf TypeOf p.Value Is Boolean Then
					' Tested before IsNumeric so that Booleans always take the quoted form; True
					' produces a condition such as "Flag = 'True'".
					aList.Add(p.ParameterName.Substring(1) & " = '" & CStr(CBool(p.Value)) & "'")
				ElseIf TypeOf p.Value Is Date Then
					' Dates are written between # signs using the invariant culture's general
					' pattern, month/day/year then hours:minutes:seconds, so the result does not
					' depend on the server's regional settings.
					aList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
				ElseIf IsNumeric(p.Value) Then
					' Numbers are formatted with the invariant NumberFormat, so the decimal
					' separator is always a dot; @MobileInvCheckOutQty holding 2.5D produces
					' "MobileInvCheckOutQty = 2.5".
					aList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
				Else
					' Any other value type, such as a Guid or a byte array, cannot be written as a
					' literal here, so it is rejected with an error naming the type and the field;
					' the error is then wrapped below.
					Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
				End If
			Next

			' Joins the conditions with AND and lets the DataTable evaluate them against its rows;
			' a column name that does not exist in dtTable raises an evaluation error, which is
			' wrapped below.
			drResults = dtTable.Select(String.Join(" AND ", aList.ToArray))

			' No match gives Nothing rather than an exception.
			If drResults Is Nothing OrElse drResults.Length = 0 Then
				Return Nothing
			End If

			' Returns the first matching row itself, not a copy, so changes the caller makes to it
			' change dtTable.
			Return drResults(0)

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the LookupDataRowFromTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.LookupDataRowFromTable: Error filtering data in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try


	End Function

	''' <summary>
	''' Filters a DataTable the caller already holds, in memory, and returns a new table with copies
	''' of every matching row. The literals are built exactly as in LookupDataRowFromTable, and an
	''' empty ParamArray copies every row.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(dtTable As DataTable _
												  , ParamArray aspParams() As SqlParameter) As DataTable
		' **********************************************************************************
		' Function:			LookupDataTableFromTable()
		' Description:		Looks up a value from the passed datatable
		'
		' Returns:			DataTable
		' Created:			16/01/2023
		' **********************************************************************************
		Dim aList As New List(Of String)

		Try
			' Clone copies the column structure and constraints of dtTable but none of its rows,
			' so the result starts empty with the same schema.
			Dim dtResults As DataTable = dtTable.Clone()
			' Each parameter is converted to a literal condition in turn.
			For Each p As SqlParameter In aspParams
				If Not p.ParameterName.StartsWith("@") Then
					' Substring(1) below relies on this leading '@'.
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				End If
				If TypeOf p.Value Is String Then
					' Quotes inside the string are doubled so the text is compared literally.
					aList.Add(p.ParameterName.Substring(1) & " = '" & CStr(p.Value).Replace("'", "''") & "'")
				ElseIf TypeOf p.Value Is Boolean Then
					' Booleans are written as the quoted text True or False.
					aList.Add(p.ParameterName.Substring(1) & " = '" & CStr(CBool(p.Value)) & "'")
				ElseIf TypeOf p.Value Is Date Then
					' Invariant date format inside # signs.
					aList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
				ElseIf IsNumeric(p.Value) Then
					' Invariant number format, always with a dot for decimals.
					aList.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
				Else
					' Unsupported value types are rejected here.
					Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
				End If
			Next

			Dim drSelected As DataRow()
			' Runs the combined filter on the source table.
			drSelected = dtTable.Select(String.Join(" AND ", aList.ToArray))
			' Copies rows only when Select returned an array.
			If Not drSelected Is Nothing Then
				For Each dr As DataRow In drSelected
					' ImportRow copies the row's values and state into dtResults; the source row
					' stays in dtTable unchanged.
					dtResults.ImportRow(dr)
				Next
			End If

			' An empty result table, not Nothing, means no row matched.
			Return dtResults

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			' Errors carry the LookupDataTableFromTable prefix.
			Throw New System.ApplicationException("clseaMobileInvCheckOut.LookupDataTableFromTable: Error filtering data in table ""eaMobileInvCheckOut"": " + ex.Message, ex)

		End Try

	End Function


#End Region

#End Region

#Region "Private Methods"

	''' <summary>
	''' Returns strOrderBy unchanged when it passes and throws otherwise; every Sort method calls it
	''' before running any SQL. The match ignores case, so "desc" passes;
	''' "[MobileInvCheckOutDueDate] desc , ContactID" passes, while "ContactID;", "ContactID
	''' ASCENDING", a trailing comma, an empty string, blank spaces and Nothing all fail.
	''' </summary>
	Private Shared Function ValidateOrderBy(strOrderBy As String) As String
		' Accepts only column names, optionally qualified or bracketed, each with an optional ASC or DESC
		If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
			' Nothing joins the message as empty text, giving just "Invalid sort expression: ".
			' Because the callers' Try blocks catch this exception, it reaches their callers
			' wrapped with the calling method's prefix.
			Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
		End If
		' The text is not trimmed or rewritten; the caller's spacing goes straight into the ORDER
		' BY.
		Return strOrderBy
	End Function

#End Region


End Class
