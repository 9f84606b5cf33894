' Reads and writes the xCompanies table of a SQL Server database through ADO.NET, adds a few
' queries that join xCompanyTypes, xContacts and xSalutation, and filters DataTables already held
' in memory. Caller values reach SQL Server as SqlParameters, except the ORDER BY text that the
' Sort variants append as is. The filter methods turn each parameter's name into a bracketed
' column name and join the conditions with AND, and the Like variants use LIKE for String values.
' Methods that reach the database without a caller's connection open one from gConnectionString
' and release it before returning; the others run on the caller's connection and, where given, its
' transaction, so they share that session's state. Inserts without an ID return the new key read
' back through @@Identity on the same session. Errors in the generated regions come back as an
' ApplicationException wrapping the original; the Custom region lets them through, except two
' methods that swallow them.
Imports System.Data.SqlClient

''' <summary>
''' Shared data access for the xCompanies table. Every generated method comes in three forms. The
''' first opens its own connection from gConnectionString. The second uses a connection the caller
''' passes in. The third uses that connection plus a caller's transaction. The caller keeps
''' ownership of any connection or transaction it passes in, and nothing here commits, rolls back or
''' disposes them.
''' </summary>
Friend NotInheritable Class clsxCompanies

#Region "Insert"
	''' <summary>
	''' Inserts a company and returns the identity value the server assigned to CompanyID. The
	''' connection is opened and closed here.
	''' </summary>
	Friend Shared Function Insert(ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?) As Long
		Dim strSQL As String
		' lngNewID receives the key only after both commands succeed. Every failure path throws,
		' so the caller never sees this variable's default of 0 as a result.
		Dim lngNewID As Long
		Try
			' CompanyID is left out of the column list so the server generates it. The nine
			' placeholders follow the argument order, and each one must match a parameter name
			' added below, or the server reports an undeclared variable.
			strSQL = "INSERT INTO [xCompanies] ([CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID)"
			' The Using block disposes the connection even when an exception leaves it early, so
			' the connection is released before the wrapped ApplicationException reaches the
			' caller.
			Using sqlConnection As New SqlConnection(gConnectionString)
				' The open happens inside the Try, so a bad connection string or an unreachable
				' server is also reported as an insert error rather than as a raw SqlException.
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' NVarChar is given without a size, so SqlClient sizes each string parameter
					' from its value. A string argument of Nothing leaves Value null, and
					' SqlClient then sends no value at all, so the server reports the parameter as
					' not supplied. Only DBNull.Value, as used for the GUID below, stores NULL.
					sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
					sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
					sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
					' SqlDbType.DateTime carries the SQL datetime range, which starts far later
					' than Date.MinValue, the value of a Date that was never set. Such a value
					' fails to convert before the statement is sent. Times are stored rounded to
					' increments of .000, .003 or .007 seconds.
					sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
					' Bit stores True as 1 and False as 0. GetDataSetForContact later binds True
					' against this column, which matches rows stored from True here.
					sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
					sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
					' BigInt matches the Long argument, so any lngCompanyTypeID fits. Whether it
					' names an existing company type is not checked here.
					sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
					' The website text, like the other strings, is passed through unchanged; no
					' trimming or validation happens here, so leading or trailing spaces are
					' stored as given.
					sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
					' A GUID of Nothing is stored as NULL. UpdateGUID later assigns a GUID to
					' every row left NULL.
					If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
					' The affected-row count from ExecuteNonQuery is discarded. A rejected insert
					' raises a SqlException instead, which the outer Catch wraps, and the identity
					' read below is then skipped.
					sqlCommand.ExecuteNonQuery()
				End Using
				' @@Identity is kept per connection, so this has to run on the same open
				' connection straight after the INSERT. A new connection would not see the value.
				' If the INSERT produced no identity value, the scalar is DBNull and CLng throws,
				' and that is reported as an insert error.
				Using cmdGetNewID As New SqlCommand("SELECT @@Identity", sqlConnection)
					' SQL Server returns @@Identity as numeric(38,0), which arrives in .NET as a
					' Decimal, and CLng turns it into a Long, so 1042D becomes 1042. @@Identity
					' also counts identity values produced by triggers in the same session, not
					' only this table's.
					lngNewID = CLng(cmdGetNewID.ExecuteScalar())
				End Using
				' The explicit Close returns the connection to the pool at once; the Dispose at
				' End Using then finds it already closed and does nothing further.
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' A ThreadAbortException is rethrown unchanged rather than wrapped, so it keeps its
			' type.
			Throw
		Catch ex As Exception
			' Every other failure becomes an ApplicationException whose message starts with the
			' method name and whose InnerException is the original error. SqlException details are
			' found there.
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
		' The assignment through the function name sits after End Try, so it is reached only when
		' the Try finished without throwing.
		Insert = lngNewID
	End Function

	''' <summary>
	''' Writes CompanyID explicitly. The statement turns IDENTITY_INSERT ON for xCompanies around
	''' the insert, on the connection this overload opens.
	''' </summary>
	Friend Shared Sub Insert(ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			' The three statements run as one batch on one connection because IDENTITY_INSERT
			' belongs to the session, and a separate command on another connection would not see
			' it. SQL Server allows the setting ON for only one table per session at a time, and
			' the closing OFF restores the default on this session.
			strSQL = "SET IDENTITY_INSERT [xCompanies] ON; INSERT INTO [xCompanies] ([CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID); SET IDENTITY_INSERT [xCompanies] OFF"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The caller supplies the key, so this overload reads no identity back and
					' returns nothing. The value is sent as BigInt like every other CompanyID in
					' this class.
					sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
					sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
					sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
					sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
					sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
					sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
					sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
					sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
					sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
					If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
					sqlCommand.ExecuteNonQuery()
				End Using
				' Close sits inside the Using and runs only on success; on failure the Dispose at
				' End Using closes the connection instead.
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			' Throw with no argument rethrows the same exception object and keeps its original
			' stack trace.
			Throw
		Catch ex As Exception
			' The message text is identical for every Insert overload, so only the stack trace or
			' the InnerException shows which one failed.
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Uses the caller's connection, which must already be open; ExecuteNonQuery does not open it.
	''' The connection is not closed here, so the identity read below still sees this session's
	''' insert.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?) As Long
		Dim strSQL As String
		Dim lngNewID As Long
		Try
			strSQL = "INSERT INTO [xCompanies] ([CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID)"
			' The command is created without a transaction. If the caller has begun one on
			' scConnection, ExecuteNonQuery throws InvalidOperationException; the overload that
			' takes stTransaction covers that case.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' The INSERT and the identity read are two separate round trips on the same
				' session. Any other insert into an identity table on scConnection between them,
				' for example from another thread that shares the connection, would change what
				' @@Identity reports.
				sqlCommand.ExecuteNonQuery()
			End Using
			' Reusing scConnection, rather than a new connection, keeps the identity read in the
			' same session as the INSERT.
			Using cmdGetNewID As New SqlCommand("SELECT @@Identity", scConnection)
				' If the INSERT itself failed, its exception skips this read, so a value left in
				' the session by an earlier insert is never returned as this row's key.
				lngNewID = CLng(cmdGetNewID.ExecuteScalar())
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
		Insert = lngNewID
	End Function

	''' <summary>
	''' Writes CompanyID explicitly on the caller's connection, so an IDENTITY_INSERT setting made
	''' earlier in that session applies. The connection must already be open, because
	''' ExecuteNonQuery does not open it.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			' No SET IDENTITY_INSERT is sent here. Without the setting ON for xCompanies on this
			' session, SQL Server rejects an explicit value for the identity column, and the error
			' arrives wrapped as an insert error.
			strSQL = "INSERT INTO [xCompanies] ([CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID)"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				' lngCompanyID goes in as BigInt, the same type the identity-returning forms
				' produce through CLng.
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' Nothing is read back after the insert, so the connection is free for the
				' caller's next command as soon as this returns.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Insert inside the caller's transaction. The new row stays uncommitted until the caller
	''' commits, and a rollback removes it even though its ID has already been returned.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?) As Long
		Dim strSQL As String
		Dim lngNewID As Long
		Try
			' The statement text matches the two other identity-returning inserts; only the
			' command's transaction binding differs, so a change to the column list has to be
			' copied to all three.
			strSQL = "INSERT INTO [xCompanies] ([CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID)"
			' The command must be given stTransaction. A command on a connection with a pending
			' local transaction that lacks it throws InvalidOperationException.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' The new row holds its locks until the caller commits or rolls back, so other
				' connections reading xCompanies at the default isolation level may wait on it
				' meanwhile.
				sqlCommand.ExecuteNonQuery()
			End Using
			' Once a transaction is open on the connection, every command on it must carry that
			' transaction or ADO.NET throws InvalidOperationException. That is why the identity
			' read is bound to stTransaction as well.
			Using cmdGetNewID As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The ID can be used at once inside the same transaction, for example as the
				' CompanyID of a child row inserted before commit. After a rollback the identity
				' value is not handed out again, so gaps in CompanyID are normal.
				lngNewID = CLng(cmdGetNewID.ExecuteScalar())
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
		Insert = lngNewID
	End Function

	''' <summary>
	''' Explicit CompanyID inside the caller's transaction. The IDENTITY_INSERT setting of the
	''' caller's session applies, and the row is only kept if the caller commits.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			' This transaction form issues no SET IDENTITY_INSERT either. The caller turns the
			' setting ON for xCompanies on scConnection before calling, with the command bound to
			' the pending transaction, and turns it OFF afterwards.
			strSQL = "INSERT INTO [xCompanies] ([CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID]) VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID)"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' As with the identity-returning form, a rollback by the caller removes this row
				' too, even though no error was raised here.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Insert: Error inserting record to table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub
#End Region

#Region "Update"
	''' <summary>
	''' Full update: every column is overwritten, so the caller must pass the current values of
	''' fields it does not mean to change. A GUID of Nothing clears CompanyGUID to NULL. An ID with
	''' no matching row changes nothing and raises no error.
	''' </summary>
	Friend Shared Sub Update(ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			' Every data column appears in SET and CompanyID only in WHERE, so this method never
			' changes a company's key.
			strSQL = "UPDATE [xCompanies] SET [CompanyCode] = @CompanyCode, [CompanyName] = @CompanyName, [CompanyABN] = @CompanyABN, [CompanyDate] = @CompanyDate, [CompanyIsActive] = @CompanyIsActive, [CompanyNote] = @CompanyNote, [CompanyTypeID] = @CompanyTypeID, [CompanyWebsite] = @CompanyWebsite, [CompanyGUID] = @CompanyGUID WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' SqlClient binds parameters by name, so adding @CompanyID first has no effect
					' on which value fills which placeholder.
					sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
					sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
					sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
					sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
					' The DateTime range rule of the insert methods applies here as well; an unset
					' Date makes the whole update fail.
					sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
					sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
					sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
					sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
					sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
					' Because Nothing is sent as DBNull, a full update with no GUID erases a value
					' that UpdateGUID may already have assigned to this row.
					If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
					' The affected-row count is thrown away, which is how an unknown ID passes
					' silently; nothing here checks that exactly one row changed.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' All six Update overloads share this message prefix, so the stack trace is what tells
			' them apart.
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	Friend Shared Sub Update(ByVal lngCompanyID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		' strSets keeps one "[column] = @name" text per parameter, in the order the caller passed
		' them; String.Join later puts commas between them.
		Dim strSets As New List(Of String)
		Dim param As SqlParameter
		Try
			' Build the UPDATE SET segment dynamically:
			For Each param In aspParams
				' The check runs before any SQL is built. The ApplicationException raised here is
				' itself caught by the outer Catch and wrapped again, so the final message starts
				' with the Update prefix and contains this text.
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' TrimStart removes only the leading @ characters. The rest of the name is placed
				' between brackets as is, so it must match a column name of xCompanies exactly.
				strSets.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next param
			' With no parameters the SET list is empty and the server rejects the statement, which
			' surfaces as an update error. A parameter named @CompanyID must not be passed, since
			' it would clash with the key parameter added below.
			strSQL = "UPDATE [xCompanies] SET " & String.Join(", ", strSets.ToArray()) & " WHERE [CompanyID] = @CompanyID"
			' The connection is opened only after the SQL text is complete, so a badly named
			' parameter fails without any round trip to the server.
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' Only the key parameter is created here. Each column value comes from the
					' caller's own SqlParameter, including its SqlDbType and Size.
					sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
					' AddRange attaches the caller's own SqlParameter objects to this command. A
					' SqlParameter can belong to only one parameter collection, and disposing the
					' command does not detach it. Passing the same instances to a second call
					' therefore throws ArgumentException, so build fresh parameters for each call.
					sqlCommand.Parameters.AddRange(aspParams)
					' A parameter name that is not a column of xCompanies passes every check above
					' and fails here on the server, arriving as an update error.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Full update on the caller's open connection, with the same overwrite rules as the
	''' own-connection form.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			' The SET list is the same as in the own-connection full update; a column added to the
			' table has to be added to all three full-update statements.
			strSQL = "UPDATE [xCompanies] SET [CompanyCode] = @CompanyCode, [CompanyName] = @CompanyName, [CompanyABN] = @CompanyABN, [CompanyDate] = @CompanyDate, [CompanyIsActive] = @CompanyIsActive, [CompanyNote] = @CompanyNote, [CompanyTypeID] = @CompanyTypeID, [CompanyWebsite] = @CompanyWebsite, [CompanyGUID] = @CompanyGUID WHERE [CompanyID] = @CompanyID"
			' With no transaction argument, this command fails with InvalidOperationException if
			' the caller has a transaction pending on scConnection.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' No Close follows, so the connection is left in the state the caller opened it
				' in.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Partial update on the caller's open connection; the parameter rules of the own-connection
	''' form apply.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		Dim strSets As New List(Of String)
		Dim param As SqlParameter
		Try
			' Build the UPDATE SET segment dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' Only leading @ signs are removed, as in the own-connection partial update; the
				' filter methods further down use Trim, which removes them from both ends.
				strSets.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next param
			strSQL = "UPDATE [xCompanies] SET " & String.Join(", ", strSets.ToArray()) & " WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				' The caller's SqlParameter objects are attached directly, so their declared
				' SqlDbType and Size decide how each value reaches the server.
				sqlCommand.Parameters.AddRange(aspParams)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Full update inside the caller's transaction; the change is kept only if the caller commits.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long, ByVal strCompanyCode As String, ByVal strCompanyName As String, ByVal strCompanyABN As String, ByVal dtCompanyDate As Date, ByVal blnCompanyIsActive As Boolean, ByVal strCompanyNote As String, ByVal lngCompanyTypeID As Long, ByVal strCompanyWebsite As String, ByVal guidCompanyGUID As Guid?)
		Dim strSQL As String
		Try
			strSQL = "UPDATE [xCompanies] SET [CompanyCode] = @CompanyCode, [CompanyName] = @CompanyName, [CompanyABN] = @CompanyABN, [CompanyDate] = @CompanyDate, [CompanyIsActive] = @CompanyIsActive, [CompanyNote] = @CompanyNote, [CompanyTypeID] = @CompanyTypeID, [CompanyWebsite] = @CompanyWebsite, [CompanyGUID] = @CompanyGUID WHERE [CompanyID] = @CompanyID"
			' Passing stTransaction to the constructor sets the command's Transaction. The
			' transaction must belong to scConnection, or ExecuteNonQuery throws
			' InvalidOperationException.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				sqlCommand.Parameters.Add("@CompanyCode", SqlDbType.NVarChar).Value = strCompanyCode
				sqlCommand.Parameters.Add("@CompanyName", SqlDbType.NVarChar).Value = strCompanyName
				sqlCommand.Parameters.Add("@CompanyABN", SqlDbType.NVarChar).Value = strCompanyABN
				sqlCommand.Parameters.Add("@CompanyDate", SqlDbType.DateTime).Value = dtCompanyDate
				sqlCommand.Parameters.Add("@CompanyIsActive", SqlDbType.Bit).Value = blnCompanyIsActive
				sqlCommand.Parameters.Add("@CompanyNote", SqlDbType.NVarChar).Value = strCompanyNote
				sqlCommand.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
				sqlCommand.Parameters.Add("@CompanyWebsite", SqlDbType.NVarChar).Value = strCompanyWebsite
				If (guidCompanyGUID.HasValue = False) Then sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value Else sqlCommand.Parameters.Add("@CompanyGUID", SqlDbType.UniqueIdentifier).Value = guidCompanyGUID
				' Locks taken by this update last until the caller ends the transaction, so other
				' sessions may wait on the row until then.
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Partial update inside the caller's transaction; the parameter rules of the own-connection
	''' form apply.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		Dim strSets As New List(Of String)
		Dim param As SqlParameter
		Try
			' Build the UPDATE SET segment dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strSets.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next param
			' With no parameters the SET has nothing after it and the server rejects the text; the
			' caller's transaction is still the caller's to commit or roll back.
			strSQL = "UPDATE [xCompanies] SET " & String.Join(", ", strSets.ToArray()) & " WHERE [CompanyID] = @CompanyID"
			' The single UPDATE changes all the listed columns of the row together, and the
			' caller's commit or rollback decides whether any of them stay.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
				sqlCommand.Parameters.AddRange(aspParams)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Update: Error updating record in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub
#End Region

#Region "GetDataRow"
	''' <summary>
	''' Returns the first row read from the whole table, with no filter.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		' Starting from Nothing lets an empty table fall through the If below and return Nothing
		' without a special case.
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			' The statement has neither WHERE nor ORDER BY, so it reads the whole table in
			' whatever order the server chooses.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The adapter copies every company into dtbData although only one row is kept,
					' so the cost of this call grows with the size of the table.
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						' The returned DataRow still belongs to dtbData after End Using; its Table
						' property leads back to the complete set of companies read here.
						Using dtbData As New DataTable("xCompanies")
							' The connection was opened above, and Fill leaves an open connection
							' open, so the Close below is what ends the session.
							sqlDataAdapter.Fill(dtbData)
							' The query has no ORDER BY, so which row comes first is up to the
							' server. The result is an arbitrary company, or Nothing when the
							' table is empty.
							If (dtbData.Rows.Count > 0) Then
								dtrReturn = dtbData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' Returns the first row matching every parameter (joined with AND), or Nothing.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		' strWhere gathers one condition per parameter; joined with AND, all of them must hold for
		' a row to be returned.
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			' Every SELECT in the generated regions lists the same ten columns in the same order,
			' so rows from any of them share one layout.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				' A name without the leading @, such as CompanyCode, is refused here before the
				' query is built and then wrapped by the outer Catch under the GetDataRow prefix.
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' Trim strips @ from both ends of the name. For example, @CompanyCode and
				' @CompanyTypeID give "WHERE [CompanyCode] = @CompanyCode AND [CompanyTypeID] =
				' @CompanyTypeID". With no parameters there is no WHERE and every row is read. A
				' DBNull value gives "= NULL", which matches no row under SQL Server's default
				' ANSI_NULLS setting.
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' These parameter objects become attached to this command, so pass new
					' instances on every call.
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						Using dtbData As New DataTable("xCompanies")
							sqlDataAdapter.Fill(dtbData)
							If (dtbData.Rows.Count > 0) Then
								' Only the first row is returned. No ORDER BY is added, so when
								' several companies match, which one comes first is not fixed.
								dtrReturn = dtbData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' Returns the first row matching the LIKE and = conditions, or Nothing. The caller supplies
	''' any wildcards in string values.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' Only string values switch to LIKE, and no wildcards are added here. "AB" matches
				' only AB (case as the column collation decides), while "AB%" matches values
				' starting with AB. Non-string values, DBNull included, still use =.
				If (TypeOf (param.Value) Is String) Then
					' For @CompanyName set to "Br%", this adds [CompanyName] LIKE @CompanyName and
					' matches names that begin with Br. An underscore in the value also acts as a
					' wildcard, for exactly one character.
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						Using dtbData As New DataTable("xCompanies")
							sqlDataAdapter.Fill(dtbData)
							If (dtbData.Rows.Count > 0) Then
								dtrReturn = dtbData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The message uses the GetDataRow prefix shared with the plain filter, so logs show
			' this LIKE form under that name.
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRowLike = dtrReturn
	End Function

	''' <summary>
	''' Returns the row with this CompanyID, or Nothing when none exists.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal lngCompanyID As Long) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			' The ID is written into the SQL only as a placeholder, so the text is the same on
			' every call and only the parameter value changes.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' AddWithValue infers BigInt from the Long argument.
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						Using dtbData As New DataTable("xCompanies")
							sqlDataAdapter.Fill(dtbData)
							If (dtbData.Rows.Count > 0) Then
								' A CompanyID with no row leaves dtrReturn at Nothing, so callers
								' test for that before reading fields.
								dtrReturn = dtbData.Rows(0)
							End If
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function
#End Region

#Region "GetDataTable"
	''' <summary>
	''' Returns every company, in no guaranteed order. The table is empty when there are none.
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		' No initial value is needed: the Try either assigns the table or throws, so the return
		' line only runs with a table in hand.
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						' The table is named xCompanies, so its TableName matches the source table
						' for any code that later looks it up by name.
						dtbReturn = New DataTable("xCompanies")
						' Fill creates the ten columns from the result schema, so an empty
						' xCompanies still yields a table with all columns and zero rows.
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Reads every company, sorted by caller-supplied ORDER BY text. Nothing, an empty string or
	''' blanks alone leave the order to the server, giving the same result as GetDataTable.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			' strOrderBy is appended to the SQL text as is, not passed as a parameter. It must be
			' a complete ORDER BY list such as "[CompanyName], [CompanyCode] DESC"; no brackets or
			' quoting are added here.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The sort and filter variants report under the GetDataTable prefix, so the stack
			' trace is the way to tell them apart in logs.
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' Every row matching all parameters. With no parameters, every row.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' Trim removes @ from both ends, unlike the TrimStart of the partial updates; for
				' a normal name such as @CompanyName both give [CompanyName].
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' If the same SqlParameter objects were already used by an earlier call,
					' AddRange throws ArgumentException here, and it arrives wrapped as a
					' retrieval error.
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						' An empty result gives a table with the ten columns and no rows, never
						' Nothing.
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' strOrderBy comes first because a ParamArray has to be the last parameter. The Sort name also
	''' keeps these overloads apart from the unsorted ones, whose first argument could otherwise be
	''' read as a filter.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			' ORDER BY is appended after the WHERE. strOrderBy is raw SQL text, as in
			' GetDataTableSort.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' Rows matching all conditions; string values use LIKE with caller-supplied wildcards.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' The test looks at the .NET type of Value, not at SqlDbType. A parameter declared
				' NVarChar but holding an Integer still gets =, and one holding a String gets LIKE
				' even if it is declared Int.
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLike = dtbReturn
	End Function

	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			' ORDER BY is placed after the WHERE, so sorting never changes which rows match, only
			' their order.
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLikeSort = dtbReturn
	End Function

	''' <summary>
	''' Returns a table holding the row with this ID, empty when it does not exist.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The placeholder name @CompanyID has to match the WHERE text; renaming one
					' without the other makes the server report an undeclared variable.
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						' For an ID that exists, the table holds the matching row, which callers
						' read as Rows(0).
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' The WHERE is on the ID, so the sort only matters if several rows share it. strOrderBy must
	''' still be valid SQL, or the query fails.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			' The ORDER BY follows the ID condition, so "[CompanyCode]" gives ...WHERE [CompanyID]
			' = @CompanyID ORDER BY [CompanyCode].
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dtbReturn = New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbReturn)
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function
#End Region

#Region "GetDataSet"
	''' <summary>
	''' Returns a new DataSet whose only table, named xCompanies, holds every company.
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						' A new DataSet is made for each call, so callers never share one and can
						' change it freely.
						dsReturn = New DataSet()
						' Naming the table in Fill lets callers reach it as Tables("xCompanies")
						' as well as Tables(0).
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' All companies sorted by the raw ORDER BY text in strOrderBy.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			' As in GetDataTableSort, strOrderBy is added to the text only when it holds something
			' other than blanks.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the = filter; with no parameters, every row.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' With no parameters strWhere stays empty, the WHERE is left out, and the DataSet
				' holds every company.
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the LIKE filter, in which string values are used as LIKE patterns.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLike = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the sorted LIKE filter. String values are used as patterns with the caller's
	''' wildcards, other values are compared with =, and strOrderBy, when not blank, is appended
	''' after the WHERE as raw SQL.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLikeSort = dsReturn
	End Function

	''' <summary>
	''' DataSet holding the row with this ID. The table is empty when the ID is missing.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the ID read with a sort. Only rows whose CompanyID equals lngCompanyID come
	''' back, so strOrderBy orders at most the rows that share that key.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' Returns the same result as GetDataSet with an ID.
	''' </summary>
	Friend Shared Function GetRecord(ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					' The statement is the same as in GetDataSet with an ID; a change to one of
					' the two has to be copied to the other to keep them equal.
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' Errors carry the GetRecord prefix instead of GetDataSet, which is the only
			' observable difference between the two methods.
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same result as GetDataSet with parameters.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same result as GetDataSetLike.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
						dsReturn = New DataSet()
						sqlDataAdapter.Fill(dsReturn, "xCompanies")
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecordLike = dsReturn
	End Function

	''' <summary>
	''' SqlDataAdapter.Fill opens a closed connection and closes it again, so the caller's
	''' connection may be open or closed; an open one is left open. As with the own-connection form,
	''' the first row is arbitrary.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' There is no Open or Close here, so the caller's connection state governs. A
			' connection with a pending transaction makes Fill throw, because this command carries
			' none.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' First row matching all parameters, read on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' LIKE variant on the caller's connection, with the first match or Nothing.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRowLike = dtrReturn
	End Function

	''' <summary>
	''' Row with this ID on the caller's connection, or Nothing.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' All rows on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' This command has no transaction; on a connection with one pending, Fill throws
			' InvalidOperationException and the caller gets it wrapped as a retrieval error.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Sorted read on the caller's connection; strOrderBy is raw SQL text.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			' strOrderBy comes before scConnection in this signature, as in every Sort overload,
			' while the unsorted connection forms put the connection first.
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Filtered and sorted read on the caller's connection. The order text comes first in the
	''' signature, the connection second and the ParamArray last, and the ORDER BY lands after the
	''' WHERE.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLike = dtbReturn
	End Function

	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLikeSort = dtbReturn
	End Function

	''' <summary>
	''' Reads the rows with this CompanyID into a new DataTable named xCompanies on the caller's
	''' connection; an unknown ID yields an empty table with all ten columns.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Connection form of GetDataTableSort with an ID; a blank strOrderBy gives the same result as
	''' GetDataTable with a connection and an ID.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' Every company into a new DataSet whose only table is named xCompanies, read on the caller's
	''' connection, which is neither opened nor closed here.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' Every company sorted by strOrderBy into a new DataSet, read on the caller's connection; a
	''' blank strOrderBy gives the unsorted result of GetDataSet with a connection.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the = filter on the caller's connection; an empty parameter array builds no
	''' WHERE and returns every company.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLike = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the sorted LIKE filter on the caller's connection. String values are LIKE
	''' patterns, other values use =, and strOrderBy is appended as raw SQL after the WHERE.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLikeSort = dsReturn
	End Function

	''' <summary>
	''' DataSet holding the rows for this CompanyID, read on the caller's connection; the xCompanies
	''' table is present even when it has no rows.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the sorted ID read on the caller's connection; the ORDER BY follows the ID
	''' condition and only orders rows that share that key.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' Runs the same ID query as GetDataSet with a connection and an ID; only the GetRecord prefix
	''' in error messages differs.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same query and result as GetDataSet with a connection and parameters, with errors reported
	''' under GetRecord.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same query and result as GetDataSetLike with a connection, with errors reported under
	''' GetRecord.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecordLike = dsReturn
	End Function

	''' <summary>
	''' The transaction overloads need an open connection that holds stTransaction. Reads inside it
	''' see that transaction's uncommitted changes.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
		' dtrReturn stays Nothing when the read returns no rows, including when this transaction
		' has already deleted every company.
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' The command carries stTransaction, so that transaction must have been started on
			' scConnection; a transaction from another connection makes Fill throw
			' InvalidOperationException.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' First row matching all parameters inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' LIKE variant inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRowLike = dtrReturn
	End Function

	''' <summary>
	''' Row with this ID inside the caller's transaction, which makes a row inserted earlier in it
	''' visible before commit.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long) As DataRow
		Dim dtrReturn As DataRow = Nothing
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				' The ID is bound through AddWithValue as in the other ID reads; binding the
				' command to the transaction is the only difference from the connection form.
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					Using dtbData As New DataTable("xCompanies")
						sqlDataAdapter.Fill(dtbData)
						If (dtbData.Rows.Count > 0) Then
							dtrReturn = dtbData.Rows(0)
						End If
					End Using
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataRow: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataRow = dtrReturn
	End Function

	''' <summary>
	''' All rows inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Every company inside the caller's transaction, sorted by strOrderBy when it is not blank.
	''' Rows the transaction inserted appear in their sorted place before commit.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' = filter inside the caller's transaction. Rows updated earlier in the same transaction are
	''' matched on their new, uncommitted values, and rows it deleted are not found.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Sorted = filter inside the caller's transaction, taking strOrderBy first, then the
	''' connection and transaction, then the parameters.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' LIKE filter inside the caller's transaction; String values are patterns with the caller's
	''' wildcards, and all other values use =.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLike = dtbReturn
	End Function

	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableLikeSort = dtbReturn
	End Function

	''' <summary>
	''' Rows with this CompanyID inside the caller's transaction, so a company inserted earlier in
	''' it is found before commit and one deleted in it is not.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTable = dtbReturn
	End Function

	''' <summary>
	''' Sorted ID read inside the caller's transaction; with the key fixed, the sort has at most the
	''' rows sharing this ID to order.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long) As DataTable
		Dim dtbReturn As DataTable
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dtbReturn = New DataTable("xCompanies")
					sqlDataAdapter.Fill(dtbReturn)
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataTable: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataTableSort = dtbReturn
	End Function

	''' <summary>
	''' DataSet of every company inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' Every company sorted by strOrderBy into a new DataSet, read inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the = filter inside the caller's transaction; with no parameters, every
	''' company the transaction can see.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the sorted = filter inside the caller's transaction; strOrderBy is raw SQL
	''' appended after the WHERE.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetSort = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the LIKE filter inside the caller's transaction, with uncommitted changes of
	''' that transaction visible to the match.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLike = dsReturn
	End Function

	''' <summary>
	''' DataSet form of the sorted LIKE filter inside the caller's transaction; strOrderBy is raw
	''' SQL appended after the WHERE.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSetLikeSort = dsReturn
	End Function

	''' <summary>
	''' DataSet holding the rows for this CompanyID inside the caller's transaction; a company
	''' deleted earlier in the same transaction is no longer found.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetDataSet: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetDataSet = dsReturn
	End Function

	''' <summary>
	''' Same as GetDataSet with an ID, inside the caller's transaction.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same query and result as GetDataSet with a transaction and parameters, reporting errors
	''' under GetRecord.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecord = dsReturn
	End Function

	''' <summary>
	''' Same query and result as GetDataSetLike with a transaction, reporting errors under
	''' GetRecord.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		Dim dsReturn As DataSet
		Dim strSQL As String
		Dim strWhere As New List(Of String)
		Dim param As SqlParameter
		Try
			strSQL = "SELECT [CompanyID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyDate], [CompanyIsActive], [CompanyNote], [CompanyTypeID], [CompanyWebsite], [CompanyGUID] FROM [xCompanies]"
			' Build the WHERE conditions dynamically:
			For Each param In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If (TypeOf (param.Value) Is String) Then
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					strWhere.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next param
			' Assemble the final SQL command:
			If (strWhere.Count > 0) Then strSQL &= " WHERE " & Join(strWhere.ToArray(), " AND ")
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)
					dsReturn = New DataSet()
					sqlDataAdapter.Fill(dsReturn, "xCompanies")
				End Using
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.GetRecord: Error retrieving data from table ""xCompanies"": " & ex.Message, ex)
		End Try
		GetRecordLike = dsReturn
	End Function
#End Region

#Region "Delete"
	''' <summary>
	''' Deleting an ID that does not exist is not an error; nothing is removed.
	''' </summary>
	Friend Shared Sub Delete(ByVal lngCompanyID As Long)
		Dim strSQL As String
		Try
			' The statement has no condition other than the key, so the ID alone decides which row
			' is removed.
			strSQL = "DELETE FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			Using sqlConnection As New SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlCommand(strSQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
					' If other tables hold foreign keys to this company, the server refuses the
					' delete, and the SqlException arrives wrapped as a delete error.
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Delete: Error deleting data from table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' The caller's connection must already be open, because ExecuteNonQuery does not open it.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngCompanyID As Long)
		Dim strSQL As String
		Try
			strSQL = "DELETE FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			' This command carries no transaction, so on a connection with one pending
			' ExecuteNonQuery throws InvalidOperationException.
			Using sqlCommand As New SqlCommand(strSQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Delete: Error deleting data from table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' The delete is kept only if the caller commits stTransaction.
	''' </summary>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCompanyID As Long)
		Dim strSQL As String
		Try
			strSQL = "DELETE FROM [xCompanies] WHERE [CompanyID] = @CompanyID"
			' After a rollback the row is back with its original CompanyID, since the delete never
			' became permanent.
			Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CompanyID", lngCompanyID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.Delete: Error deleting data from table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Sub
#End Region

#Region "LookupFromTable"
	''' <summary>
	''' Filters rows already loaded into dtTable and never touches the database. The parameters only
	''' carry a column name and a value; their SqlDbType is ignored. The first matching row is
	''' returned, or Nothing.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		' parts holds one DataColumn filter expression per parameter; they are joined with AND
		' before Select runs.
		Dim parts As New List(Of String)
		Try
			For Each param As SqlParameter In aspParams
				' The checks run in this order: the name, then String, Boolean, Date and numeric
				' values. The first branch that fits decides how the literal is written.
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				ElseIf (TypeOf (param.Value) Is String) Then
					' This builds filter text for DataTable.Select, which uses DataColumn
					' expression syntax rather than SQL. Single quotes in the value are doubled,
					' so it's becomes 'it''s'.
					parts.Add(param.ParameterName.Substring(1) & " = '" & CStr(param.Value).Replace("'", "''") & "'")
				ElseIf (TypeOf (param.Value) Is Boolean) Then
					' A Boolean value is written as the quoted text True or False.
					parts.Add(param.ParameterName.Substring(1) & " = '" & CBool(param.Value) & "'")
				ElseIf (TypeOf (param.Value) Is Date) Then
					' A Date is written in the invariant general format inside # signs, month
					' before day as MM/dd/yyyy HH:mm:ss, which the expression parser reads the
					' same way whatever the machine's culture.
					parts.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, param.ParameterName.Substring(1) & " = #{0}#", param.Value))
				ElseIf (IsNumeric(param.Value)) Then
					' IsNumeric would also accept numeric text, but strings never get here because
					' the String branch comes first. Numbers use the invariant format, so 12.5
					' stays 12.5 and never becomes 12,5 on a machine with a comma decimal
					' separator.
					parts.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, param.ParameterName.Substring(1) & " = {0}", param.Value))
				Else
					' Any other value, such as a Guid or DBNull, lands here. A Value of Nothing
					' has no type, so GetType raises NullReferenceException instead, which the
					' outer Catch wraps with the same prefix.
					Throw New ApplicationException("Cannot select by data type '" & param.Value.GetType().ToString() & "' on field [" & param.ParameterName.Substring(1) & "]")
				End If
			Next param
			' With no parameters the filter is an empty string, which Select treats as no filter,
			' so the first row of dtTable comes back.
			Dim dtrFound() As DataRow = dtTable.Select(String.Join(" AND ", parts.ToArray()))
			' Select returns an empty array when nothing matches; both that and Nothing lead to a
			' Nothing result.
			If (dtrFound Is Nothing) OrElse (dtrFound.Length = 0) Then
				Return Nothing
			Else
				' The row returned is one of dtTable's own rows, not a copy, so changing its
				' fields changes dtTable.
				Return dtrFound(0)
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.LookupDataRowFromTable: Error filtering data in table ""xCompanies"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Uses the same filter rules as LookupDataRowFromTable but collects every match. When nothing
	''' matches, the result is an empty table rather than Nothing.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim parts As New List(Of String)
		Dim dtRows As DataTable
		Try
			' Clone copies the columns and constraints but no rows, so the result keeps dtTable's
			' schema even when nothing matches.
			dtRows = dtTable.Clone()
			For Each param As SqlParameter In aspParams
				If (param.ParameterName.StartsWith("@") = False) Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				ElseIf (TypeOf (param.Value) Is String) Then
					parts.Add(param.ParameterName.Substring(1) & " = '" & CStr(param.Value).Replace("'", "''") & "'")
				ElseIf (TypeOf (param.Value) Is Boolean) Then
					parts.Add(param.ParameterName.Substring(1) & " = '" & CBool(param.Value) & "'")
				ElseIf (TypeOf (param.Value) Is Date) Then
					parts.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, param.ParameterName.Substring(1) & " = #{0}#", param.Value))
				ElseIf (IsNumeric(param.Value)) Then
					parts.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, param.ParameterName.Substring(1) & " = {0}", param.Value))
				Else
					Throw New ApplicationException("Cannot select by data type '" & param.Value.GetType().ToString() & "' on field [" & param.ParameterName.Substring(1) & "]")
				End If
			Next param
			' The same expression rules as in LookupDataRowFromTable apply; an empty parts list
			' again selects every row of dtTable.
			Dim dtrFoundRows() As DataRow = dtTable.Select(String.Join(" AND ", parts.ToArray()))
			If (dtrFoundRows IsNot Nothing) Then
				' Each matching row is copied into dtRows in the order Select returned it.
				For Each dtrFound As DataRow In dtrFoundRows
					' ImportRow copies values together with the row state, so rows that are Added
					' or Modified in dtTable keep that state in dtRows, and the originals stay in
					' dtTable untouched.
					dtRows.ImportRow(dtrFound)
				Next dtrFound
			End If
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCompanies.LookupDataTableFromTable: Error filtering data in table ""xCompanies"": " & ex.Message, ex)
		End Try
		LookupDataTableFromTable = dtRows
	End Function
#End Region

#Region "Custom"
	''' <summary>
	''' There is no Try block in this region, so failures reach the caller as the raw SqlException
	''' instead of the wrapped ApplicationException used above. When blnSelectAll is True, every
	''' active company is listed. When it is False, the list is limited to active companies whose
	''' type ID equals one of the two values bound below. The result is ordered by name in a table
	''' named xCompanies.
	''' </summary>
	Friend Shared Function GetDataSetForContact(ByVal blnSelectAll As Boolean) As DataSet
		Dim dsCompanies As DataSet
		Dim strSQL As String
		' The Boolean chooses between two fixed SQL texts. Both read only CompanyID and
		' CompanyName, which suits a list of names with their keys.
		If (blnSelectAll = True) Then
			strSQL = "SELECT CompanyID, CompanyName FROM xCompanies WHERE (CompanyIsActive = @CompanyIsActive) ORDER BY CompanyName"
		Else
			' AND binds tighter than OR, so this reads as (active AND type @Customer) OR (active
			' AND type @Employer).
			strSQL = "SELECT CompanyID, CompanyName " & _
					"FROM xCompanies WHERE (CompanyIsActive = @CompanyIsActive) And (CompanyTypeID = @Customer) " & _
					"Or (CompanyIsActive = @CompanyIsActive) And (CompanyTypeID = @Employer) ORDER BY CompanyName"
		End If
		' No Try surrounds this, so if Open or Fill throws, the Using still disposes the
		' connection before the SqlException reaches the caller.
		Using connCompanies As New SqlConnection(gConnectionString)
			connCompanies.Open()
			Using cmdCompanies As New SqlCommand(strSQL, connCompanies)
				With cmdCompanies
					' All three parameters are bound even when the first query does not use
					' @Customer or @Employer. SQL Server accepts parameters that the statement
					' never references.
					.Parameters.AddWithValue("@CompanyIsActive", True)
					' AddWithValue types these two literals as Int, and SQL Server widens them to
					' compare with CompanyTypeID.
					.Parameters.AddWithValue("@Customer", 1)
					.Parameters.AddWithValue("@Employer", 4)
				End With
				' The adapter is not wrapped in Using and is left to the garbage collector, while
				' the command it uses is disposed at End Using.
				Dim sdaCompanies As New SqlDataAdapter(cmdCompanies)
				dsCompanies = New DataSet
				' The table is named xCompanies like the one in the generated readers, although it
				' holds only two columns.
				sdaCompanies.Fill(dsCompanies, "xCompanies")
			End Using
			connCompanies.Close()
		End Using
		GetDataSetForContact = dsCompanies
	End Function

	''' <summary>
	''' Takes any company whose type name contains "int" anywhere, matched case-sensitively or not
	''' as the collation decides. TOP (1) has no ORDER BY, so when several qualify, which one is
	''' returned is not fixed. Returns 0 when none qualify.
	''' </summary>
	Friend Shared Function GetFirstEmployer() As Integer
		Dim strSQL As String
		Dim intReturn As Integer
		' The pattern and its % wildcards are written straight into the SQL text, so no parameter
		' is bound to this command.
		strSQL = "SELECT TOP (1) xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName Like N'%int%')"
		Using cn As New SqlConnection(gConnectionString)
			' The command and reader are declared without Using. The reader is closed below, and
			' disposing cn at End Using also closes the connection if Read throws.
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			dr = cmd.ExecuteReader
			' TOP (1) lets the loop run at most once, so the value read is the single row
			' returned.
			While dr.Read
				' The value is assigned to an Integer, so a CompanyID above Integer.MaxValue
				' raises OverflowException here.
				intReturn = dr(0)
			End While
			dr.Close()
			cn.Close()
		End Using
		' intReturn keeps the VB default of 0 when the reader had no row.
		GetFirstEmployer = intReturn
	End Function

	''' <summary>
	''' First and last names match as substrings. An empty strFirstName becomes "%%", which matches
	''' any non-null first name. Contacts with a NULL first or last name never match. % or _ typed
	''' in the search text acts as a wildcard. The inner join drops contacts with no matching
	''' xSalutation row. The result table is named xContacts and sorted by first then last name.
	''' </summary>
	Friend Shared Function GetContactList(ByVal lngCompanyID As Long, ByVal strFirstName As String, ByVal strLastName As String, ByVal blnIsActive As Boolean) As DataSet
		Dim dsContacts As New DataSet
		Dim strSQL As String
		' The WHERE holds four conditions joined with AND: the company, the two name patterns and
		' the active flag. Every selected column comes from xContacts except SalutationName, which
		' comes through the join.
		strSQL = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactPosition, xSalutation.SalutationName, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
				"xContacts.ContactPhone1, xContacts.ContactPhone2, xContacts.ContactMobile, xContacts.ContactFax, xContacts.ContactEmail, xContacts.ContactNote, xContacts.ContactIsActive " & _
				"FROM xContacts INNER JOIN xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " & _
				"WHERE (xContacts.CompanyID = @CompanyID) AND (xContacts.ContactFirstName LIKE @ContactFirstName) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (xContacts.ContactIsActive = @ContactIsActive)" & _
				"ORDER BY xContacts.ContactFirstName, xContacts.ContactLastName"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			cn.Open()
			With cmd
				' AddWithValue already sets Value; the following .Value assignment writes the same
				' value again and changes nothing.
				.Parameters.AddWithValue("@CompanyID", lngCompanyID).Value = lngCompanyID
				' strFirstName "an" gives '%an%', which matches any first name containing an. A
				' Nothing strFirstName concatenates like an empty string and gives '%%'.
				.Parameters.AddWithValue("@ContactFirstName", "%" & strFirstName & "%").Value = "%" & strFirstName & "%"
				.Parameters.AddWithValue("@ContactLastName", "%" & strLastName & "%").Value = "%" & strLastName & "%"
				' Only active or only inactive contacts are listed, as blnIsActive says; there is
				' no option for both.
				.Parameters.AddWithValue("@ContactIsActive", blnIsActive).Value = blnIsActive
			End With
			Dim sda As New SqlDataAdapter(cmd)
			' Fill adds the table xContacts to the DataSet created at the top; a company with no
			' matching contacts yields that table with no rows.
			sda.Fill(dsContacts, "xContacts")
			cn.Close()
		End Using
		GetContactList = dsContacts
	End Function

	''' <summary>
	''' Returns Nothing when no company has this ID. A NULL CompanyName makes the assignment throw
	''' InvalidCastException. Errors are not wrapped.
	''' </summary>
	Friend Shared Function GetName(ByVal lngCompanyID As Long) As String
		Dim strSQL As String
		Dim strName As String
		' Only CompanyName is read, with no join, so unlike GetCompanyName this also finds
		' companies whose type row is missing.
		strSQL = "SELECT CompanyName FROM xCompanies WHERE (CompanyID = @CompanyID)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			' The parameter is added after Open; only its presence before ExecuteReader matters.
			cmd.Parameters.AddWithValue("@CompanyID", lngCompanyID).Value = lngCompanyID
			dr = cmd.ExecuteReader
			' With one row per CompanyID the loop body runs once; with none, strName is never
			' assigned.
			While dr.Read
				strName = dr(0)
			End While
			dr.Close()
			cn.Close()
		End Using
		GetName = strName
	End Function

	''' <summary>
	''' Public search that GetInternalDataset relies on. All five conditions are joined with AND.
	''' strCode, strName and strType are substring matches, so "" matches any non-null value. Only
	''' companies whose type has CompanyTypeShow equal to blnShow are listed, and a company with no
	''' matching xCompanyTypes row is never listed. The rows carry CompanyTypeName in place of
	''' CompanyTypeID, and no CompanyGUID.
	''' </summary>
	Public Shared Function GetDataSet(ByVal strCode As String, ByVal strName As String, ByVal strType As String, ByVal blnIsActive As Boolean, ByVal blnShow As Boolean) As DataSet
		Dim strSQL As String
		Dim dsCustomers As DataSet
		' ORDER BY xCompanies.CompanyName fixes the order, so GetInternalCompanyName's Rows(0) is
		' the first internal company by name.
		strSQL = "SELECT xCompanies.CompanyID, xCompanies.CompanyCode, " & _
				"xCompanies.CompanyName, xCompanies.CompanyABN, xCompanies.CompanyDate, xCompanies.CompanyIsActive, " & _
				"xCompanies.CompanyNote, xCompanyTypes.CompanyTypeName, xCompanies.CompanyWebsite " & _
				"FROM xCompanies INNER JOIN " & _
				"xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
				"WHERE (xCompanies.CompanyCode LIKE @CompanyCode) AND (xCompanies.CompanyName LIKE @CompanyName) AND " & _
				"(xCompanies.CompanyIsActive = @CompanyIsActive) AND (xCompanyTypes.CompanyTypeName LIKE @CompanyTypeName) AND " & _
				"(xCompanyTypes.CompanyTypeShow = @CompanyTypeShow) ORDER BY xCompanies.CompanyName"
		Using cnCustomers As New SqlConnection(gConnectionString)
			Dim cmdCustomers As New SqlCommand(strSQL, cnCustomers)
			cnCustomers.Open()

			With cmdCustomers
				' strCode "AB" gives '%AB%', matching codes with AB anywhere in them; a Nothing
				' argument concatenates like "" and gives '%%'.
				.Parameters.AddWithValue("@CompanyCode", "%" & strCode & "%")
				.Parameters.AddWithValue("@CompanyName", "%" & strName & "%")
				' Active and inactive companies are never listed together, because the flag is
				' compared with =.
				.Parameters.AddWithValue("@CompanyIsActive", blnIsActive)
				.Parameters.AddWithValue("@CompanyTypeName", "%" & strType & "%")
				' CompanyTypeShow is compared with blnShow exactly; no value of the argument means
				' either state.
				.Parameters.AddWithValue("@CompanyTypeShow", blnShow)
			End With
			dsCustomers = New DataSet
			Dim sdaCustomers As New SqlDataAdapter(cmdCustomers)
			sdaCustomers.Fill(dsCustomers, "xCompanies")
			cnCustomers.Close()
		End Using
		GetDataSet = dsCustomers
	End Function

	''' <summary>
	''' Returns the IDs of this company's active contacts only. The table inside the DataSet is
	''' named tTransactions, so read it by index or by that name.
	''' </summary>
	Public Shared Function GetContactID(ByVal lngCompanyID As Long) As DataSet
		Dim dsGet As DataSet
		Dim strSQL As String
		dsGet = New DataSet
		' ContactIsActive = 1 is a literal in the text, so inactive contacts are left out whatever
		' the caller passes.
		strSQL = "SELECT ContactID FROM xContacts WHERE (CompanyID = @CompanyID) AND (ContactIsActive = 1)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			cn.Open()
			' Assigning .Value after AddWithValue repeats the same value and has no further
			' effect.
			cmd.Parameters.AddWithValue("@CompanyID", lngCompanyID).Value = lngCompanyID
			Dim da As New SqlDataAdapter(cmd)
			' The table name differs from the xContacts table it reads.
			da.Fill(dsGet, "tTransactions")
			cn.Close()
		End Using
		' A company with no active contacts gives the tTransactions table with no rows, not
		' Nothing.
		GetContactID = dsGet
	End Function

	''' <summary>
	''' The inner join means a company whose type row is missing is not found. Returns 0 when no
	''' name matches. Names compare with =, so case sensitivity follows the column collation. If
	''' several companies share the name, the last row read wins, and row order is not fixed.
	''' </summary>
	Public Shared Function GetID(ByVal strCompanyName As String) As Long
		Dim strSQL As String
		Dim lngReturn As Long = 0
		strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyName = @CompanyName)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			' No wildcard is added, so "North" does not find "North Ltd"; trailing spaces are
			' ignored by SQL Server's = comparison of strings.
			cmd.Parameters.AddWithValue("@CompanyName", strCompanyName).Value = strCompanyName
			dr = cmd.ExecuteReader
			While dr.Read
				' The boxed field is converted to a Long by implicit conversion on assignment.
				lngReturn = dr(0)
			End While
			dr.Close()
			cn.Close()
		End Using
		GetID = lngReturn
	End Function

	''' <summary>
	''' The caller's connection must already be open. It must have no other open reader (unless MARS
	''' is enabled) and no pending transaction, because this command sets none. The connection is
	''' left open for the caller.
	''' </summary>
	Public Shared Function GetID(ByVal SQLConnection As SqlConnection, ByVal strCompanyName As String) As Long
		Dim strSQL As String
		Dim lngReturn As Long = 0
		strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyName = @CompanyName)"
		Dim cmd As New SqlCommand(strSQL, SQLConnection)
		Dim dr As SqlDataReader
		cmd.Parameters.AddWithValue("@CompanyName", strCompanyName).Value = strCompanyName
		' ExecuteReader needs SQLConnection open. A closed one makes it throw
		' InvalidOperationException, and no Catch here turns that into an ApplicationException.
		dr = cmd.ExecuteReader
		While dr.Read
			' The reader must be closed before the caller runs another command on this connection;
			' that happens just below.
			lngReturn = dr(0)
		End While
		' Closing the reader frees the connection for the caller's next command; the connection
		' itself stays open.
		dr.Close()
		GetID = lngReturn
	End Function

	''' <summary>
	''' Same rules as the overload above, narrowed by an exact type name match. Returns 0 when no
	''' company has both the name and the type.
	''' </summary>
	Public Shared Function GetID(ByVal cnn As SqlConnection, ByVal strCompanyName As String, ByVal strCompanyType As String) As Long
		Dim strSQL As String
		Dim lngReturn As Long = 0
		' Both conditions apply to the joined row, so a company is found only when its own name
		' and its type's name both match exactly.
		strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyName = @CompanyName) AND (xCompanyTypes.CompanyTypeName = @CompanyTypeName)"
		Dim cmd As New SqlCommand(strSQL, cnn)
		Dim dr As SqlDataReader
		cmd.Parameters.AddWithValue("@CompanyName", strCompanyName).Value = strCompanyName
		cmd.Parameters.AddWithValue("@CompanyTypeName", strCompanyType).Value = strCompanyType
		' Errors here reach the caller unwrapped, as SqlException or InvalidOperationException.
		dr = cmd.ExecuteReader
		While dr.Read
			lngReturn = dr(0)
		End While
		' The reader is closed before returning, so cnn can take the caller's next command at
		' once.
		dr.Close()
		GetID = lngReturn
	End Function

	''' <summary>
	''' Own-connection form of the name and type lookup. Returns 0 when nothing matches. With
	''' duplicate name and type pairs, the last row read wins.
	''' </summary>
	Public Shared Function CompanyGetID(ByVal strCompanyName As String, ByVal strCompanyType As String) As Long
		Dim strSQL As String
		Dim lngReturn As Long = 0
		' Identical statement to the connection-taking GetID with name and type; this form differs
		' only in opening and closing its own connection from gConnectionString.
		strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyName = @CompanyName) AND (xCompanyTypes.CompanyTypeName = @CompanyTypeName)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			cmd.Parameters.AddWithValue("@CompanyName", strCompanyName).Value = strCompanyName
			cmd.Parameters.AddWithValue("@CompanyTypeName", strCompanyType).Value = strCompanyType
			dr = cmd.ExecuteReader
			While dr.Read
				' Every matching row is read, and each overwrites the previous value.
				lngReturn = dr(0)
			End While
			dr.Close()
			cn.Close()
		End Using
		CompanyGetID = lngReturn
	End Function

	''' <summary>
	''' Returns the result of the public GetDataSet search limited to internal company types;
	''' GetInternalCompanyName reads its first row.
	''' </summary>
	Public Shared Function GetInternalDataset() As DataSet
		' Passes "Internal" into a substring match, so any type name containing Internal counts.
		' Only active companies of types with CompanyTypeShow set are included, sorted by
		' CompanyName.
		Return GetDataSet("", "", "Internal", True, True)
	End Function

	''' <summary>
	''' Returns the name of the first internal company in CompanyName order, or an empty string when
	''' there is none or anything fails.
	''' </summary>
	Public Shared Function GetInternalCompanyName() As String
		Dim dsCompany As New DataSet
		Dim strReturn As String = ""
		Try
			' Takes the first company by CompanyName. When no company matches, Rows(0) throws, and
			' that is swallowed together with any database error or NULL name, all giving "".
			strReturn = GetInternalDataset.Tables(0).Rows(0)("CompanyName")
		Catch ex As Exception
		End Try
		GetInternalCompanyName = strReturn
	End Function

	''' <summary>
	''' Returns the CompanyID of a company whose type is named exactly Internal, or 0 when there is
	''' none or the query fails.
	''' </summary>
	Public Shared Function GetInternalCompanyID() As Long
		Dim strSQL As String
		Dim lngReturn As Long = 0
		Try
			' This matches the type name 'Internal' exactly and has no active or show filter. It
			' can therefore pick a different company than GetInternalCompanyName. Errors are
			' swallowed and give 0. When several match, the last row read wins.
			strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName = N'Internal')"
			' cn is not closed explicitly; disposing it at End Using closes it. If an exception
			' escapes, the Using still disposes the connection before the empty Catch swallows the
			' error.
			Using cn As New SqlConnection(gConnectionString)
				Dim cmd As New SqlCommand(strSQL, cn)
				Dim dr As SqlDataReader
				cn.Open()
				' The reader is closed only on success; on an exception, disposing the connection
				' ends it.
				dr = cmd.ExecuteReader
				While dr.Read
					lngReturn = dr(0)
				End While
				dr.Close()
			End Using
		Catch ex As Exception
		End Try
		GetInternalCompanyID = lngReturn
	End Function

	''' <summary>
	''' Gives every company whose CompanyGUID is NULL its own new GUID. Rows that already have one
	''' are never touched.
	''' </summary>
	Friend Shared Sub UpdateGUID()
		' dsUpdate holds only the keys of rows that still need a GUID.
		Dim dsUpdate As New DataSet
		Dim strSQL As String
		Dim gd As Guid
		' IS NULL is used because = NULL matches no row; only companies without any GUID are
		' picked up.
		strSQL = "SELECT CompanyID FROM xCompanies WHERE(CompanyGUID Is NULL)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			cn.Open()
			' The adapter only reads; the DataSet serves as a list of keys and is never written
			' back through it.
			Dim da As New SqlDataAdapter(cmd)
			' The IDs are read in full and this connection closed before any update runs, so no
			' reader is open on the connection used for the updates.
			da.Fill(dsUpdate, "xCompanies")
			cn.Close()
		End Using
		' One connection is opened for all the updates and reused pass after pass, rather than one
		' per row.
		Using cnUpdate As New SqlConnection(gConnectionString)
			cnUpdate.Open()
			' Each UPDATE commits on its own with no transaction. A failure midway leaves the
			' earlier rows set, and running this again only touches rows that are still NULL. With
			' no NULL rows the loop does nothing.
			For i As Integer = 0 To dsUpdate.Tables(0).Rows.Count - 1
				' A fresh GUID is generated for each row; reusing one value would give several
				' companies the same identifier.
				gd = System.Guid.NewGuid
				' The text is the same on every pass; only the two parameter values change.
				strSQL = "UPDATE xCompanies SET CompanyGUID = @CompanyGUID WHERE (CompanyID = @CompanyID)"
				Using cmdUpdate As New SqlCommand(strSQL, cnUpdate)
					' The CompanyID value is taken as the boxed field from the DataSet, and
					' AddWithValue types the parameter from it.
					cmdUpdate.Parameters.AddWithValue("@CompanyID", dsUpdate.Tables(0).Rows(i)("CompanyID"))
					' AddWithValue infers UniqueIdentifier from the Guid value.
					cmdUpdate.Parameters.AddWithValue("@CompanyGUID", gd)
					cmdUpdate.ExecuteNonQuery()
				End Using
			Next
			cnUpdate.Close()
		End Using
	End Sub

	''' <summary>
	''' Returns Nothing when the ID is not found or the company's type row is missing, because of
	''' the inner join. Only CompanyName is read from the row. A NULL name makes CStr throw.
	''' </summary>
	Friend Shared Function GetCompanyName(ByVal lngComapnyID As Long) As String
		Dim strSQL As String
		Dim strName As String
		strSQL = "SELECT xCompanies.CompanyName, xCompanyTypes.CompanyTypeName FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyID = @CompanyID)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			cmd.Parameters.AddWithValue("@CompanyID", lngComapnyID).Value = lngComapnyID
			dr = cmd.ExecuteReader
			While dr.Read
				' If several rows came back, the last name read would be the one returned.
				strName = CStr(dr("CompanyName"))
			End While
			dr.Close()
			cn.Close()
		End Using
		GetCompanyName = strName
	End Function

	''' <summary>
	''' Exact match on both name and type, on its own connection. Returns 0 when nothing matches.
	''' With duplicates, the last row read wins.
	''' </summary>
	Friend Shared Function GetID(ByVal strName As String, ByVal strType As String) As Long
		Dim strSQL As String
		' Declared without a value, but a VB Long local starts at 0, which is the result when no
		' row matches.
		Dim lngReturn As Long
		' The same name-and-type statement appears in CompanyGetID and in the GetID that takes a
		' connection; a change to the join or the conditions has to be copied to all three.
		strSQL = "SELECT xCompanies.CompanyID FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanies.CompanyName = @CompanyName) AND (xCompanyTypes.CompanyTypeName = @CompanyTypeName)"
		Using cn As New SqlConnection(gConnectionString)
			Dim cmd As New SqlCommand(strSQL, cn)
			Dim dr As SqlDataReader
			cn.Open()
			cmd.Parameters.AddWithValue("@CompanyName", strName).Value = strName
			cmd.Parameters.AddWithValue("@CompanyTypeName", strType).Value = strType
			dr = cmd.ExecuteReader
			While dr.Read
				' Reading by column name keeps this working if the SELECT list changes order, and
				' CLng converts the boxed value explicitly.
				lngReturn = CLng(dr("CompanyID"))
			End While
			dr.Close()
			cn.Close()
		End Using
		GetID = lngReturn
	End Function
#End Region

End Class
