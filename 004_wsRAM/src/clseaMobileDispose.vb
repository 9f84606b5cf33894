Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

''' <summary>
''' Declares only Shared members and is NotInheritable. It keeps no fields, so calls share nothing
''' with each other except the database and whatever connection or transaction the caller passes in.
''' </summary>
Friend NotInheritable Class clseaMobileDispose

#Region "Insert methods"
	Friend Shared Function Insert(ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long) As Long

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeAssetNo, @ReasonID)"

			' Create a Connection
			Using scConnection As New SqlConnection(gConnectionString)
				' Opened before either command runs, because ExecuteNonQuery and ExecuteScalar
				' need an open connection and both commands must share this one session.
				scConnection.Open()

				' Create the Command and Parameter objects.
				Using cmdInsert As New SqlCommand(strSQLQuery, scConnection)
					' NVarChar is given without an explicit size, so ADO.NET sizes the parameter
					' from the length of the string passed in. ReasonID is bound as BigInt to
					' match the Long argument.
					cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
					cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

					' Execute the command
					cmdInsert.ExecuteNonQuery()

				End Using

				' Get the newly assigned Unique Identifier
				Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection)
					' ExecuteScalar returns @@Identity as a numeric object, and CLng narrows it to
					' Long. If the session produced no identity, the result is DBNull, CLng raises
					' InvalidCastException, and the general Catch below wraps that error.
					Insert = CLng(cmdNewID.ExecuteScalar)
				End Using

				' Closes explicitly on the normal path. If an exception escapes earlier, the Using
				' block still disposes the connection on the way out.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown unchanged so the general handler below does not wrap it
			' into ApplicationException. The order of the two Catch clauses matters, because
			' Visual Basic uses the first clause whose type matches.
			Throw
		Catch ex As System.Exception
			' Any other failure is wrapped with the method and table name. The original exception,
			' typically a SqlException or a conversion error, is kept as InnerException so callers
			' can still inspect it.
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Inserts a row with a caller-chosen MobileDisposeID, so nothing is read back. The statement
	''' turns IDENTITY_INSERT on for the table around the insert.
	''' </summary>
	Friend Shared Sub Insert(ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "SET IDENTITY_INSERT [eaMobileDispose] ON; INSERT INTO [eaMobileDispose] ([MobileDisposeID], [MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeID, @MobileDisposeAssetNo, @ReasonID); SET IDENTITY_INSERT [eaMobileDispose] OFF"

			' Create a Connection
			Using scConnection As New SqlConnection(gConnectionString)
				' Only one table per session may have IDENTITY_INSERT switched on at a time. For
				' that reason the batch turns it on, inserts, and turns it off again, all within
				' one command on this call's own connection.
				scConnection.Open()

				' Create the Command and Parameter objects.
				Using cmdInsert As New SqlCommand(strSQLQuery, scConnection)
					' The caller's ID is bound as BigInt and written into MobileDisposeID
					' directly. Nothing is read back because the caller already holds the key.
					cmdInsert.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
					cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
					cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

					' Execute the command
					cmdInsert.ExecuteNonQuery()

				End Using

				' Closes the private connection before disposal. Nothing opened here is left for
				' the caller to release.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long) As Long

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeAssetNo, @ReasonID)"

			' No Using for the connection here: the connection belongs to the caller, so only the
			' command is disposed.
			Using cmdInsert As New SqlCommand(strSQLQuery, scConnection)
				cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				cmdInsert.ExecuteNonQuery()

			End Using

			' Get the newly assigned Unique Identifier
			Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection)
				' Must stay on the same connection as the INSERT above, since @@Identity is
				' tracked per session. CLng converts the returned numeric value exactly as in the
				' self-connecting overload.
				Insert = CLng(cmdNewID.ExecuteScalar)
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Writes a row with a caller-chosen MobileDisposeID on the caller's open connection. Unlike
	''' the self-connecting explicit-ID overload, this statement does not switch IDENTITY_INSERT. If
	''' MobileDisposeID is an identity column, as that overload's batch implies, the caller must
	''' turn IDENTITY_INSERT on for eaMobileDispose on this connection before calling; otherwise the
	''' server rejects the explicit value.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "INSERT INTO [eaMobileDispose] ([MobileDisposeID], [MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeID, @MobileDisposeAssetNo, @ReasonID)"

			' The command borrows the caller's connection and does not close it. The caller
			' decides when the session ends.
			Using cmdInsert As New SqlCommand(strSQLQuery, scConnection)
				cmdInsert.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
				cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				cmdInsert.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long) As Long

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeAssetNo, @ReasonID)"

			' Passing stTransaction to the constructor sets the command's Transaction property,
			' which ADO.NET requires for every command on a connection with a pending local
			' transaction.
			Using cmdInsert As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				cmdInsert.ExecuteNonQuery()

			End Using

			' Get the newly assigned Unique Identifier
			Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The identity query is enlisted in the same transaction as the insert. Without
				' it, ADO.NET would throw InvalidOperationException before executing, and the
				' insert above would stand uncommitted with no ID returned.
				Insert = CLng(cmdNewID.ExecuteScalar)
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Transactional insert with an explicit ID. The IDENTITY_INSERT precondition of the
	''' connection-only explicit-ID overload applies here too, and the row is committed or rolled
	''' back together with stTransaction.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "INSERT INTO [eaMobileDispose] ([MobileDisposeID], [MobileDisposeAssetNo], [ReasonID]) VALUES (@MobileDisposeID, @MobileDisposeAssetNo, @ReasonID)"

			' The command carries the caller's transaction, so this write is grouped with whatever
			' else the caller runs in stTransaction.
			Using cmdInsert As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdInsert.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
				cmdInsert.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				cmdInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				cmdInsert.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Insert: Error inserting record to table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

#Region "Update methods"

	''' <summary>
	''' Overwrites both data columns of the row whose MobileDisposeID matches, on a private
	''' connection. The count returned by ExecuteNonQuery is discarded, so an ID that matches no row
	''' completes without error and changes nothing. Callers that need confirmation must read the
	''' row back, for example with GetDataRow(lngMobileDisposeID).
	''' </summary>
	Friend Shared Sub Update(ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET [MobileDisposeAssetNo] = @MobileDisposeAssetNo, [ReasonID] = @ReasonID WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Connection
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create the Command and Parameter objects.
				Using scUpdate As New SqlCommand(strSQLQuery, scConnection)
					' The key parameter is added before the value parameters. SqlClient binds
					' parameters by name, so the order of these Add calls relative to their use in
					' the statement does not matter.
					scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
					scUpdate.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
					scUpdate.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

					' Execute the command
					scUpdate.ExecuteNonQuery()
				End Using

				' Closes the private connection once the single UPDATE has run. No transaction is
				' involved, so the change is committed when the statement completes.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Shared Sub Update(ByVal lngMobileDisposeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		Try
			Dim spParam As SqlParameter
			Dim lstFields As New List(Of String)

			' Add all of the fields to be updated
			For Each spParam In aspParams
				' Rejects a name without @ before any SQL is built. Otherwise a name such as
				' ReasonID would produce [ReasonID] = ReasonID, which assigns the column to itself
				' and silently changes nothing. The thrown exception is caught by the general
				' Catch and wrapped like any other failure.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				' TrimStart removes every leading @, so @ReasonID becomes [ReasonID] = @ReasonID.
				' With an empty parameter array the loop adds nothing and the SET list is empty.
				' The server then rejects the statement, and that error arrives as the wrapped
				' ApplicationException.
				lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Connection
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create the Command and Parameter objects.
				Using scUpdate As New SqlCommand(strSQLQuery, scConnection)
					' The WHERE key is added here as its own parameter. Callers must therefore not
					' pass a parameter named @MobileDisposeID among aspParams: it would also land
					' in the SET list and clash with this parameter's name.
					scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID

					' Add all of the parameter array values
					scUpdate.Parameters.AddRange(aspParams)

					' Execute the command
					scUpdate.ExecuteNonQuery()
				End Using

				' Closes the private connection after the dynamic UPDATE. The caller's
				' SqlParameter objects remain attached to the disposed command's collection, so
				' they cannot be reused in another command.
				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Full-row update on the caller's open connection, which this method neither opens nor closes.
	''' As with the private-connection form, an ID with no row is not reported.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET [MobileDisposeAssetNo] = @MobileDisposeAssetNo, [ReasonID] = @ReasonID WHERE [MobileDisposeID] = @MobileDisposeID"

			' Runs without a transaction. If the caller has begun one on scConnection, this call
			' fails and the stTransaction overload must be used instead.
			Using scUpdate As New SqlCommand(strSQLQuery, scConnection)
				scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
				scUpdate.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				scUpdate.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				scUpdate.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		Try
			Dim spParam As SqlParameter
			Dim lstFields As New List(Of String)

			' Add all of the fields to be updated
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [MobileDisposeID] = @MobileDisposeID"

			' The statement text was built from the same parameter objects that AddRange attaches
			' below, so every @name in the SET list has exactly one matching parameter.
			Using scUpdate As New SqlCommand(strSQLQuery, scConnection)
				scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID

				' Add all of the parameter array values
				scUpdate.Parameters.AddRange(aspParams)

				' Execute the command
				scUpdate.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Full-row update enlisted in stTransaction, so it becomes permanent only when the caller
	''' commits. The caller keeps ownership of both the connection and the transaction.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long, ByVal strMobileDisposeAssetNo As String, ByVal lngReasonID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET [MobileDisposeAssetNo] = @MobileDisposeAssetNo, [ReasonID] = @ReasonID WHERE [MobileDisposeID] = @MobileDisposeID"

			' The transaction passed here must have been started on scConnection. A transaction
			' from a different connection is rejected by ADO.NET when the command runs.
			Using scUpdate As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID
				scUpdate.Parameters.Add("@MobileDisposeAssetNo", SqlDbType.NVarChar).Value = strMobileDisposeAssetNo
				scUpdate.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID

				' Execute the command
				scUpdate.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Partial update inside the caller's transaction. Column-list and key handling match the other
	''' ParamArray Update overloads. An empty parameter list again produces a SET clause the server
	''' rejects, and after that failure it is up to the caller to roll back or continue the
	''' transaction.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		Try
			Dim spParam As SqlParameter
			Dim lstFields As New List(Of String)

			' Add all of the fields to be updated
			For Each spParam In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
			Next

			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "UPDATE [eaMobileDispose] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [MobileDisposeID] = @MobileDisposeID"

			' Both the key parameter and the caller's parameters go into this transactional
			' command, so the change is visible to later statements in stTransaction before it is
			' committed.
			Using scUpdate As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				scUpdate.Parameters.Add("@MobileDisposeID", SqlDbType.BigInt).Value = lngMobileDisposeID

				' Add all of the parameter array values
				scUpdate.Parameters.AddRange(aspParams)

				' Execute the command
				scUpdate.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Update: Error updating record in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

#End Region

#Region "GetDataRow methods"

	''' <summary>
	''' Reads the whole table into a temporary DataTable and returns its first row, or Nothing when
	''' the table is empty. The query has no ORDER BY, so which row comes first is whatever order
	''' the server returns. Every row is fetched before the first is picked.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow

		' Set before the Try so that an empty result leaves Nothing as the return value. Errors
		' never reach the return, because they are rethrown.
		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						' Naming the DataTable eaMobileDispose means the returned row's
						' Table.TableName identifies where it came from.
						Using dtTable As New DataTable("eaMobileDispose")

							' Fill the DataTable with the DataAdapter
							daTable.Fill(dtTable)

							' Return the first row
							If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				' Checked before the connection opens, so a bad name fails without touching the
				' database. The message still reaches the caller wrapped by the general Catch.
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				' Trim strips @ from both ends of the name, whereas the Update methods use
				' TrimStart. For ordinary names such as @ReasonID both give ReasonID.
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			' Join here is the Visual Basic Strings.Join, which takes the array first and the
			' delimiter second, the reverse of the String.Join argument order used in Update.
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' The same objects that produced the WHERE text are attached here, so names
					' and values always correspond one to one. Each object then belongs to this
					' command's collection and cannot be added to another.
					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						Using dtTable As New DataTable("eaMobileDispose")

							' Fill the DataTable with the DataAdapter
							daTable.Fill(dtTable)

							' Return the first row
							If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRowLike = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				' The branch depends on the runtime type of Value, not on the parameter's
				' SqlDbType. A number passed as the String 7 for ReasonID takes the LIKE branch,
				' and a Nothing or DBNull value takes the = branch.
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			' The LIKE and = conditions are combined with AND, so every condition must hold. No
			' parameters means no WHERE clause, and the first row of the whole table is returned.
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						Using dtTable As New DataTable("eaMobileDispose")

							' Fill the DataTable with the DataAdapter
							daTable.Fill(dtTable)

							' Return the first row
							If (dtTable.Rows.Count > 0) Then GetDataRowLike = dtTable.Rows(0)

						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Fetches the row with the given MobileDisposeID, or Nothing when none exists. It runs the
	''' same SELECT as the other readers, narrowed by the key.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal lngMobileDisposeID As Long) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					' AddWithValue infers SqlDbType.BigInt from the Long argument, matching the
					' explicit BigInt that the Insert and Update methods use for this column.
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						Using dtTable As New DataTable("eaMobileDispose")

							' Fill the DataTable with the DataAdapter
							daTable.Fill(dtTable)

							' Return the first row
							If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

						End Using
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataTable methods"

	''' <summary>
	''' Returns every row of the table in a new DataTable named eaMobileDispose. An empty table
	''' still yields a DataTable with the three columns and no rows, because Fill adds the schema
	''' from the result set. The DataTable is the return value, so unlike the GetDataRow methods it
	''' is not wrapped in a Using block and the caller owns it.
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						' Assigned to the function name before Fill, so the filled table is what
						' the function returns once the Using blocks end.
						GetDataTable = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTable)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns all rows, optionally ordered. strOrderBy is appended verbatim after ORDER BY, so it
	''' must be valid SQL, such as [ReasonID] DESC, [MobileDisposeAssetNo]. Text that is Nothing,
	''' empty or only whitespace leaves the query unordered. Column names in strOrderBy are not
	''' checked here, so an unknown column fails on the server and comes back wrapped.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		Try
			' The If operator picks between an empty suffix and the ORDER BY clause in one
			' expression. Whitespace-only input such as two spaces counts as no ordering.
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTableSort = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTableSort)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns all rows that match every supplied parameter by equality, built the same way as
	''' GetDataRow(ParamArray) but returning the whole result set. With SqlClient's default
	''' ANSI_NULLS behaviour, = never matches NULL, so a parameter whose value is DBNull.Value
	''' yields no rows for that condition.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			' An empty parameter array adds no WHERE clause, so this overload then returns the
			' whole table, the same as GetDataTable().
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTable = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTable)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Appended after the WHERE text. Placed earlier, ORDER BY would precede WHERE and the
			' server would reject the statement.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTableSort = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTableSort)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTableLike = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTableLike)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern filter plus optional ordering. ORDER BY is added only when strOrderBy has
	''' non-whitespace text, and it follows the LIKE and = conditions.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' The sort text goes in after the WHERE clause exactly as given, so any wildcard
			' conditions above are applied before ordering.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTableLikeSort = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTableLikeSort)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns a DataTable holding the rows whose MobileDisposeID equals the argument. No match
	''' gives an empty table with columns rather than Nothing, so callers test Rows.Count instead of
	''' checking for Nothing.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal lngMobileDisposeID As Long) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTable = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTable)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup with an optional ORDER BY appended after the WHERE clause. The order text is used
	''' verbatim, as in the other Sort methods. Sorting only changes the result when more than one
	''' row carries the ID.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMobileDisposeID As Long) As DataTable

		Try
			' The WHERE clause is fixed text, so the ORDER BY suffix always lands after it and the
			' statement stays valid for any well-formed sort text.
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataTable
					Using daTable As New SqlDataAdapter(cmdSelect)
						GetDataTableSort = New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(GetDataTableSort)

					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataSet methods"

	''' <summary>
	''' Runs the same query as GetDataTable(), but the rows land in a new DataSet under a table
	''' named eaMobileDispose, reachable through Tables with that name. An empty source still
	''' creates that table with its columns.
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						' Created inside the adapter's Using block so that Fill below can add the
						' eaMobileDispose table to it. The DataSet itself outlives the block as
						' the return value.
						GetDataSet = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSet, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns all rows in a DataSet, ordered by strOrderBy when one is given. The DataTable inside
	''' keeps rows in the order the server sent them.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSetSort = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSetSort, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns the equality-filtered rows in a DataSet. Parameter names become columns through Trim
	''' of the @ and are joined by AND. The check for a leading @ runs first, so a name like
	''' ReasonID without @ throws before any connection opens.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				' Validation happens per parameter inside the loop. The first bad name stops the
				' method, and no WHERE text is used.
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSet = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSet, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTableSort(strOrderBy, aspParams): filters first, then orders,
	''' and returns one table named eaMobileDispose.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Same placement rule as the DataTable form: ORDER BY only after the WHERE text, and
			' only for non-whitespace input.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSetSort = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSetSort, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTableLike. String parameter values are matched with LIKE and
	''' everything else with =. An empty parameter array returns the whole table.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSetLike = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSetLike, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' DataSet counterpart of GetDataTableLikeSort. The WHERE text and the optional ORDER BY are
	''' built, in that order, before the private connection opens.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSetLikeSort = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSetLikeSort, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup returned inside a DataSet. No match leaves the eaMobileDispose table present but
	''' empty.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSet = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSet, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup plus an optional verbatim ORDER BY, returned as a DataSet containing one
	''' eaMobileDispose table.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetDataSetSort = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetDataSetSort, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Runs the same key query as GetDataSet(lngMobileDisposeID) and returns the same shape: a new
	''' DataSet with one table named eaMobileDispose holding zero or more matching rows. The wrapped
	''' error message names GetRecord.
	''' </summary>
	Friend Shared Function GetRecord(ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
					cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetRecord = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetRecord, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataSet, built exactly like GetDataSet(ParamArray), including the
	''' whole-table result when no parameters are passed.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetRecord = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetRecord, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataSet, with LIKE for String values and = otherwise, built exactly like
	''' GetDataSetLike.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create a Command object.
				Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

					cmdSelect.Parameters.AddRange(aspParams)

					' Create a DataAdapter & DataSet
					Using daTable As New SqlDataAdapter(cmdSelect)

						GetRecordLike = New DataSet

						' Fill the DataSet with the DataAdapter
						daTable.Fill(GetRecordLike, "eaMobileDispose")
					End Using
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataRow methods"

	''' <summary>
	''' Returns the first row of the whole table, read over the caller's connection.
	''' SqlDataAdapter.Fill opens a closed connection for the duration of the fill and closes it
	''' again, but leaves an already open one open. This method therefore works with either state
	''' and never closes a connection the caller had open.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns the first equality-filtered row over the caller's connection. The filter text and
	''' parameter handling match GetDataRow(ParamArray). If the connection carries an open
	''' transaction, use the stTransaction form instead, because this command has no Transaction
	''' set.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' The caller's parameters join this command's collection. As elsewhere, they
				' cannot be reused in another command afterwards.
				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns the first pattern-matched row over the caller's connection. String values compare
	''' with LIKE and others with =, as in GetDataRowLike.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRowLike = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRowLike = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup over the caller's connection. It returns Nothing when no row has the ID, and it
	''' leaves the connection in the open or closed state it arrived in.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataTable methods"

	''' <summary>
	''' Returns all rows over the caller's connection in a new DataTable the caller owns. An empty
	''' table still has the three columns.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					' The connection is not disposed here because the caller owns it. Only the
					' command and the adapter are released by the Using blocks.
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Caller-connection form of GetDataTableSort. The parameter order puts strOrderBy first,
	''' before the connection, and whitespace-only text means no ORDER BY.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataTable over the caller's connection. No parameters returns the whole
	''' table.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filtered and ordered DataTable over the caller's connection. The WHERE text is completed
	''' before the ORDER BY suffix is appended.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataTable over the caller's connection. Wildcards in String values apply
	''' only because those values take the LIKE branch.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableLike = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableLike)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern filter with optional ordering over the caller's connection. The sort text is
	''' appended verbatim after the conditions.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableLikeSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableLikeSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataTable over the caller's connection. No match gives an empty table, not
	''' Nothing.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup with an optional ORDER BY over the caller's connection. The order text follows
	''' the fixed WHERE clause.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataSet methods"

	''' <summary>
	''' Whole table as a DataSet over the caller's connection. Fill opens and closes the connection
	''' only if it arrived closed.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Whole table as a DataSet, optionally ordered, over the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataSet over the caller's connection. Parameter names must start with @
	''' and match column names.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filtered and ordered DataSet over the caller's connection. The WHERE text comes first, then
	''' ORDER BY.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataSet over the caller's connection, with LIKE for String values and = for
	''' the rest.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetLike = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetLike, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern filter plus optional ordering, returned as a DataSet, over the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetLikeSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetLikeSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup as a DataSet over the caller's connection. No match leaves an empty
	''' eaMobileDispose table in the DataSet.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup with an optional ORDER BY, returned as a DataSet, over the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same query and result shape as GetDataSet(scConnection, lngMobileDisposeID). Only the method
	''' name in the error message differs.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecord = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecord, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataSet over the caller's connection, built like GetDataSet(scConnection,
	''' aspParams).
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecord = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecord, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataSet over the caller's connection, built like
	''' GetDataSetLike(scConnection, aspParams).
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecordLike = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecordLike, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataRow methods"

	''' <summary>
	''' Reads inside stTransaction, so rows written earlier in the same uncommitted transaction, for
	''' example by the transactional Insert, are visible to this query. It returns the first row of
	''' the whole table, or Nothing.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns the first equality-filtered row inside the caller's transaction. Filter construction
	''' matches GetDataRow(ParamArray).
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Returns the first pattern-matched row inside the caller's transaction, with LIKE for String
	''' values and = otherwise.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		GetDataRowLike = Nothing
		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRowLike = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup inside the caller's transaction. It can see a row inserted earlier in the same
	''' transaction before that row is committed.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long) As DataRow

		GetDataRow = Nothing
		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					Using dtTable As New DataTable("eaMobileDispose")

						' Fill the DataTable with the DataAdapter
						daTable.Fill(dtTable)

						' Return the first row
						If (dtTable.Rows.Count > 0) Then GetDataRow = dtTable.Rows(0)

					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataRow: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataTable methods"

	''' <summary>
	''' Whole table into a new DataTable inside the caller's transaction. Uncommitted changes from
	''' this same transaction are included.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Whole table, optionally ordered by the verbatim strOrderBy, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataTable inside the caller's transaction. No parameters returns every
	''' row.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filtered and ordered DataTable inside the caller's transaction. The WHERE text comes first,
	''' then the ORDER BY suffix.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataTable inside the caller's transaction. String values use LIKE, and
	''' other values use =.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableLike = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableLike)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern filter with optional ordering, returned as a DataTable, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableLikeSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableLikeSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup into a DataTable inside the caller's transaction. An empty table means no row
	''' with that ID is visible to the transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTable)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup with an optional ORDER BY, returned as a DataTable, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long) As DataTable

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataTable
				Using daTable As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("eaMobileDispose")

					' Fill the DataTable with the DataAdapter
					daTable.Fill(GetDataTableSort)

				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataTable: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "GetDataSet methods"

	''' <summary>
	''' Whole table as a DataSet inside the caller's transaction. The rows sit under a table named
	''' eaMobileDispose.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Whole table as a DataSet, optionally ordered, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataSet inside the caller's transaction. Each parameter must start with @
	''' and name a column.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Filtered and ordered DataSet inside the caller's transaction. ORDER BY is added only for
	''' non-whitespace text.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataSet inside the caller's transaction, with LIKE for String values and =
	''' for the rest.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetLike = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetLike, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern filter plus optional ordering, returned as a DataSet, inside the caller's
	''' transaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLQuery &= " ORDER BY " & strOrderBy

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSetLikeSort = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSetLikeSort, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Key lookup as a DataSet inside the caller's transaction. No match leaves the eaMobileDispose
	''' table empty.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetDataSet = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetDataSet, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetDataSet: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same query and result shape as GetDataSet(scConnection, stTransaction, lngMobileDisposeID).
	''' Only the method name in the error message differs.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long) As DataSet

		Try
			Dim strSQLQuery As String = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecord = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecord, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Equality-filtered DataSet inside the caller's transaction, built like the matching
	''' GetDataSet overload.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecord = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecord, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Pattern-filtered DataSet inside the caller's transaction, built like the matching
	''' GetDataSetLike overload.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim strSQLQuery As String
			Dim sp As SqlParameter
			Dim lstFields As New List(Of String)

			strSQLQuery = "SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose]"

			' Add all of the fields to be selected by
			For Each sp In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
				Else
					lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
				End If
			Next
			If lstFields.Count > 0 Then strSQLQuery &= " WHERE " & Join(lstFields.ToArray, " AND ")

			' Create a Command object.
			Using cmdSelect As New SqlCommand(strSQLQuery, scConnection, stTransaction)

				cmdSelect.Parameters.AddRange(aspParams)

				' Create a DataAdapter & DataSet
				Using daTable As New SqlDataAdapter(cmdSelect)

					GetRecordLike = New DataSet

					' Fill the DataSet with the DataAdapter
					daTable.Fill(GetRecordLike, "eaMobileDispose")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.GetRecord: Error retrieving data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

#End Region

	''' <summary>
	''' Removes the row with the given ID on a private connection. The affected-row count is not
	''' checked, so deleting an ID that does not exist completes silently. Whether rows elsewhere
	''' block the delete is decided by the database's constraints, and any such error comes back
	''' wrapped.
	''' </summary>
	Friend Shared Sub Delete(ByVal lngMobileDisposeID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "DELETE FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' Create a Connection
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()

				' Create the Command and Parameter objects.
				Using scDelete As New SqlCommand(strSQLQuery, scConnection)
					' AddWithValue infers BigInt from the Long argument, the same type used for
					' this key in the other methods.
					scDelete.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

					' Execute the command
					scDelete.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Delete: Error deleting data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Delete on the caller's open connection, which stays open afterwards. As with the
	''' private-connection form, a missing ID is not reported.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngMobileDisposeID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "DELETE FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			Using scDelete As New SqlCommand(strSQLQuery, scConnection)
				scDelete.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Execute the command
				scDelete.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Delete: Error deleting data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Delete enlisted in stTransaction. The row disappears for good only when the caller commits,
	''' and a rollback restores it.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileDisposeID As Long)

		Try
			' Create an CommandText and SqlCommand
			Dim strSQLQuery As String = "DELETE FROM [eaMobileDispose] WHERE [MobileDisposeID] = @MobileDisposeID"

			' The transaction must belong to scConnection. The command carries it so ADO.NET
			' accepts the command while that transaction is pending.
			Using scDelete As New SqlCommand(strSQLQuery, scConnection, stTransaction)
				scDelete.Parameters.AddWithValue("@MobileDisposeID", lngMobileDisposeID)

				' Execute the command
				scDelete.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.Delete: Error deleting data from table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Sub

#Region "DataTable Lookup Methods"

	''' <summary>
	''' Return a DataRow matching the passed in parameters 
	''' </summary>
	''' <param name="dtTable">DataTable to search</param>
	''' <param name="aspParams">SqlParameters to use for search criteria</param>
	''' <returns>DataRow if found, otherwise Nothing</returns>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Builds a DataTable.Select filter expression, not SQL. Column names appear bare, as in
		' ReasonID = 7, and values are written into the text as literals, because Select takes no
		' parameters. The SqlParameter objects serve only as name and value pairs here, and their
		' SqlDbType is ignored.
		Dim lstFields As New List(Of String)
		Dim aryRows() As DataRow
		Dim ci As System.Globalization.CultureInfo

		Try
			For Each sp As SqlParameter In aspParams
				' The @ is required so that Substring(1) below drops exactly one leading character
				' to leave the column name.
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					' Strings are quoted and each apostrophe is doubled, the escape that
					' DataColumn expressions use: a value AB'1 becomes MobileDisposeAssetNo =
					' 'AB''1'.
					lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
				ElseIf TypeOf sp.Value Is Boolean Then
					' CStr of a Boolean gives True or False, written as a quoted string. The
					' expression engine converts it when comparing against a Boolean column.
					lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(CBool(sp.Value)) & "'")
				ElseIf TypeOf sp.Value Is Date Then
					ci = System.Globalization.CultureInfo.InvariantCulture
					' Dates use the #...# literal form with invariant formatting, so the text
					' follows the MM/dd/yyyy HH:mm:ss pattern regardless of the current culture.
					' DataTable expressions parse date literals in that invariant form.
					lstFields.Add(String.Format(ci.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
				ElseIf IsNumeric(sp.Value) Then
					ci = System.Globalization.CultureInfo.InvariantCulture
					' Numbers use invariant formatting, so the decimal separator is always a dot
					' whatever the thread culture. A Long 7 for @ReasonID gives ReasonID = 7.
					lstFields.Add(String.Format(ci.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
				Else
					' Any other value type, including DBNull.Value, stops the lookup with a
					' message naming the type and the field, because no literal form is built for
					' it here.
					Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType().ToString() & "' on field [" & sp.ParameterName.Substring(1) & "]")
				End If
			Next
			' Create an DataRow array based on the filtered DataTable
			aryRows = dtTable.Select(String.Join(" AND ", lstFields.ToArray()))
			' Select with an empty filter, which is what no parameters produce, returns every row,
			' so the first row of the table comes back. A filter that matches nothing returns an
			' empty array, and the function returns Nothing.
			If aryRows Is Nothing OrElse aryRows.Length = 0 Then
				LookupDataRowFromTable = Nothing
			Else
				' aryRows(0) is a row of dtTable itself, so changes made to the returned row
				' change the source table.
				LookupDataRowFromTable = aryRows(0)
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.LookupDataRowFromTable: Error filtering data in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Return a filtered DataTable from the passed in parameters
	''' </summary>
	''' <param name="dtTable">DataTable to search</param>
	''' <param name="aspParams">SqlParameters to use for search criteria</param>
	''' <returns>DataTable with the matching rows</returns>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		' Unlike the single-row lookup, this function builds a separate table for its result, so
		' the caller receives copies rather than rows of dtTable.
		Dim lstFields As New List(Of String)
		Dim aryRows() As DataRow
		Dim ci As System.Globalization.CultureInfo
		Dim dtFiltered As DataTable

		Try
			' Clone copies the columns and constraints but no rows, giving an empty table with the
			' same schema to receive the matches.
			dtFiltered = dtTable.Clone()

			For Each sp As SqlParameter In aspParams
				If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
				If TypeOf sp.Value Is String Then
					lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
				ElseIf TypeOf sp.Value Is Boolean Then
					lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CStr(CBool(sp.Value)) & "'")
				ElseIf TypeOf sp.Value Is Date Then
					ci = System.Globalization.CultureInfo.InvariantCulture
					lstFields.Add(String.Format(ci.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
				ElseIf IsNumeric(sp.Value) Then
					ci = System.Globalization.CultureInfo.InvariantCulture
					lstFields.Add(String.Format(ci.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
				Else
					Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType().ToString() & "' on field [" & sp.ParameterName.Substring(1) & "]")
				End If
			Next
			' Create an DataRow array based on the filtered DataTable
			aryRows = dtTable.Select(String.Join(" AND ", lstFields.ToArray()))
			' Select returns an empty array when nothing matches, so the result is then an empty
			' table with dtTable's columns.
			If aryRows IsNot Nothing Then
				For Each dr As DataRow In aryRows
					' ImportRow copies each row's values and row state into dtFiltered. Edits to
					' the returned table therefore leave dtTable untouched, unlike the row
					' returned by LookupDataRowFromTable.
					dtFiltered.ImportRow(dr)
				Next
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaMobileDispose.LookupDataTableFromTable: Error filtering data in table ""eaMobileDispose"": " & ex.Message, ex)
		End Try

		' Returned after the Try block. Any error has already been rethrown, so this line is
		' reached only after filtering completes.
		Return dtFiltered
	End Function

#End Region

End Class
