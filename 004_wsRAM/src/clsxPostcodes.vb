Imports System.Data.SqlClient

''' <summary>
''' All members are Shared and work on the [xPostcodes] table. The overloads come in three families.
''' The first opens and closes its own connection from gConnectionString. The second takes
''' scConnection, which the caller owns and which is never closed here. The third takes scConnection
''' and stTransaction, and its commands join the caller's transaction, leaving commit and rollback
''' to the caller. Every failure is rethrown as an ApplicationException whose message starts with
''' the method name and keeps the original as InnerException. ParamArray overloads take column names
''' from parameter names, so each name must be '@' followed by a column of xPostcodes.
''' </summary>
Friend NotInheritable Class clsxPostcodes

#Region "Insert Methods"

	Friend Shared Function Insert(ByVal strPostcodeNumber As String) As Long

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes]
		'* and return SQL Server generated identity value.
		'**************************************************************************************************************

		Try
			'Insert the record.
			Dim strSQL As String = "INSERT INTO [xPostcodes] ([PostcodeNumber]) VALUES (@PostcodeNumber)"
			' Opens and owns its own connection, so this insert commits on its own and cannot join
			' a caller's transaction.
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' A Nothing string leaves @PostcodeNumber without a value, and SqlClient
					' refuses to run the command; this method has no way to store NULL.
					cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
					cmCommand.ExecuteNonQuery()
				End Using

				'Get the new Identity field value.
				Using cmCommand As New SqlCommand("SELECT @@Identity", cnConnection)
					' SELECT @@Identity must run on cnConnection, the connection that just ran the
					' INSERT, because SQL Server keeps this value per connection; on a fresh
					' connection it would not reflect this insert. The value arrives as a decimal
					' and CType narrows it to Long. If no identity value was generated the result
					' is DBNull, the conversion throws, and the Catch below reports it as an
					' insert error.
					Insert = CType(cmCommand.ExecuteScalar, Long)
				End Using
				' If anything above throws, this line is skipped and End Using still closes the
				' connection.
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' Rethrown as it is, so a thread abort is not turned into an ApplicationException by
			' the general handler below. Every method in this class follows the same pattern.
			Throw

		Catch ex As Exception
			' The original exception stays as InnerException; its message is also copied into the
			' new text.
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The caller chooses PostcodeID, and no identity value is read back. Whatever the table
	''' rejects for this value surfaces as an ApplicationException.
	''' </summary>
	Friend Shared Sub Insert(ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes]
		'* unlike above, deferring to caller to determine the unique identifier.
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [xPostcodes] ON; INSERT INTO [xPostcodes] ([PostcodeID], [PostcodeNumber]) VALUES (@PostcodeID, @PostcodeNumber); SET IDENTITY_INSERT [xPostcodes] OFF"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' BigInt covers the full Long range of lngPostcodeID.
					cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
					cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
					cmCommand.ExecuteNonQuery()
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	'**************************************************************************************************************
	'* Alternative methods for Insert where the Connection object is passed
	'* in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods (overloads) all take a
	'* parameter of type "SqlClient.SqlConnection" as their first parameter.

	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strPostcodeNumber As String) As Long

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes], using a supplied Connection object
		'* and return SQL Server generated identity value.
		'**************************************************************************************************************

		Try
			'Insert the record.
			Dim strSQL As String = "INSERT INTO [xPostcodes] ([PostcodeNumber]) VALUES (@PostcodeNumber)"
			' scConnection belongs to the caller. It must already be open, because ExecuteNonQuery
			' does not open it, and it is left open here. If a transaction is pending on it, this
			' command carries no Transaction and SqlClient throws; the overload taking a
			' SqlTransaction is the one for that case.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

			'Get the new Identity field value.
			Using cmCommand As New SqlCommand("SELECT @@Identity", scConnection)
				' The identity query stays on scConnection for the same reason: @@Identity is
				' tracked per connection, so it has to follow the INSERT on the connection that
				' ran it.
				Insert = CType(cmCommand.ExecuteScalar, Long)
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same ownership rule as the overload above: scConnection must be open, stays open, and must
	''' not carry a pending transaction.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes], using a supplied Connection object
		'* unlike above, deferring to caller to determine the unique identifier.
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "INSERT INTO [xPostcodes] ([PostcodeID], [PostcodeNumber]) VALUES (@PostcodeID, @PostcodeNumber)"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	'**************************************************************************************************************
	'* Alternative methods for Insert where the Connection object and SqlTransaction object is passed
	'* in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods (overloads) all take a
	'* parameters of type "SqlClient.SqlConnection" and "SqlClient.SqlTransaction" for the first two parameters.

	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strPostcodeNumber As String) As Long

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes], using a supplied Connection object and SqlTransaction object
		'* and return SQL Server generated identity value.
		'**************************************************************************************************************

		Try
			'Insert the record.
			Dim strSQL As String = "INSERT INTO [xPostcodes] ([PostcodeNumber]) VALUES (@PostcodeNumber)"
			' stTransaction must belong to scConnection, otherwise SqlClient throws. Nothing is
			' committed or rolled back here.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

			'Get the new Identity field value.
			Using cmCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The identity query is attached to stTransaction as well, because SqlClient
				' refuses a command without it on a connection whose transaction is pending. If
				' the caller later rolls back, the returned ID no longer names any row.
				Insert = CType(cmCommand.ExecuteScalar, Long)
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Explicit-key insert inside the caller's transaction; commit and rollback stay with the
	''' caller.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Insert a record in table [xPostcodes], using a supplied Connection object and SqlTransaction object
		'* unlike above, deferring to caller to determine the unique identifier.
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "INSERT INTO [xPostcodes] ([PostcodeID], [PostcodeNumber]) VALUES (@PostcodeID, @PostcodeNumber)"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Insert: Error inserting record to table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Update Methods"

	''' <summary>
	''' The row count from ExecuteNonQuery is discarded, so an ID with no matching row is not
	''' reported as an error.
	''' </summary>
	Friend Shared Sub Update(ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes]
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET [PostcodeNumber] = @PostcodeNumber " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
					' As in Insert, a Nothing string makes SqlClient refuse the command.
					cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
					cmCommand.ExecuteNonQuery()
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Each SqlParameter names the column it sets, and only the columns passed are changed.
	''' </summary>
	Friend Shared Sub Update(ByVal lngPostcodeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes]
		'* In contrast to the other overload of Update, this passes SqlParameter array which aren't named in
		'* friendly way as the field names in database. Also, you can pass all the columns you would like to update
		'**************************************************************************************************************

		Try
			Dim listSetClauses As New List(Of String)
			' With an empty parameter list the SET clause is empty, the statement is not valid
			' SQL, and SQL Server rejects it. The error arrives here as an ApplicationException.
			For Each p In aspParams
				' The names are checked before any SQL is built, so a bad name fails without
				' touching the database.
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' The parameter name doubles as the column name. @PostcodeNumber gives "UPDATE
				' [xPostcodes] SET [PostcodeNumber] = @PostcodeNumber WHERE [PostcodeID] =
				' @PostcodeID". TrimStart removes every leading '@'. A name that is no column of
				' xPostcodes makes SQL Server reject the statement.
				listSetClauses.Add("[" & p.ParameterName.TrimStart("@") & "] = " & p.ParameterName)
			Next p
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET " & String.Join(", ", listSetClauses.ToArray) & " " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The key parameter is added here, so the caller's list should not also carry
					' a parameter named @PostcodeID.
					cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
					' A SqlParameter can belong to only one SqlParameterCollection, so the
					' caller's parameter objects cannot be passed again to a later call; new ones
					' are needed for each call.
					cmCommand.Parameters.AddRange(aspParams)
					cmCommand.ExecuteNonQuery()
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	'**************************************************************************************************************
	'* Alternative methods for Update where the Connection object are pass
	'* in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods have an overload for each
	'* Update method above, and they all take a parameter of type
	'* "SqlConnection" as their first parameter.

	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes], using a supplied Connection object
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET [PostcodeNumber] = @PostcodeNumber " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' scConnection must be open and is left open. A pending transaction on it makes
			' SqlClient refuse this command.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Same SET building as the overload without a connection. An empty list again gives invalid
	''' SQL, and the parameter objects cannot be reused afterwards.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes], using a supplied Connection object
		'* In contrast to the other overload of Update, this passes SqlParameter array which aren't named in
		'* friendly way as the field names in database. Also, you can pass all the columns you would like to update
		'**************************************************************************************************************

		Try
			Dim listSetClauses As New List(Of String)
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listSetClauses.Add("[" & p.ParameterName.TrimStart("@") & "] = " & p.ParameterName)
			Next p
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET " & String.Join(", ", listSetClauses.ToArray) & " " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' scConnection must be open and without a pending transaction; it is not closed here.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.AddRange(aspParams)
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	'**************************************************************************************************************
	'* Alternative methods for Update where the Connection object and  SqlTransaction object
	'* are passed in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods have an overload for each
	'* Update method above, and they all take Connection  and SqlTransaction parameter objects.

	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long, ByVal strPostcodeNumber As String)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes], using a supplied Connection object and SqlTransaction object
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET [PostcodeNumber] = @PostcodeNumber " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' Runs inside stTransaction; the change stays uncommitted until the caller commits.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.Add("@PostcodeNumber", SqlDbType.NVarChar).Value = strPostcodeNumber
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	''' <summary>
	''' Same SET building and the same rules on empty lists and parameter reuse as the other
	''' ParamArray updates.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long, ByVal ParamArray aspParams() As SqlParameter)

		'**************************************************************************************************************
		'* Update a record in table [xPostcodes], using a supplied Connection object and SqlTransaction object
		'* In contrast to the other overload of Update, this passes SqlParameter array which aren't named in
		'* friendly way as the field names in database. Also, you can pass all the columns you would like to update
		'**************************************************************************************************************

		Try
			Dim listSetClauses As New List(Of String)
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listSetClauses.Add("[" & p.ParameterName.TrimStart("@") & "] = " & p.ParameterName)
			Next p
			Dim strSQL As String = "UPDATE [xPostcodes] " &
								   "SET " & String.Join(", ", listSetClauses.ToArray) & " " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' Attached to stTransaction, so the change can still be rolled back by the caller.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.Add("@PostcodeID", SqlDbType.BigInt).Value = lngPostcodeID
				cmCommand.Parameters.AddRange(aspParams)
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Update: Error updating record in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Select Methods"

	''' <summary>
	''' Every ORDER BY text in this class passes through here before being concatenated into SQL,
	''' because a sort clause cannot be sent as a parameter. Matching input is returned unchanged.
	''' Anything else throws, and the calling method's Catch wraps that message once more with its
	''' own prefix.
	''' </summary>
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

		'**************************************************************************************************************
		'* Allow only the table's own columns in a sort clause, each optionally followed by ASC or DESC.
		'**************************************************************************************************************

		Dim strColumn As String = "(\[?xPostcodes\]?\.)?\[?(PostcodeID|PostcodeNumber)\]?(\s+(ASC|DESC))?"
		' One term is an optional xPostcodes. prefix, then PostcodeID or PostcodeNumber with
		' optional brackets, then an optional ASC or DESC. The whole text must be one term
		' followed by any number of comma-separated terms, with spaces allowed around them.
		' Passing examples: 'PostcodeNumber', 'postcodeid desc', '[xPostcodes].[PostcodeNumber]
		' ASC, PostcodeID'. Failing examples: an empty string (no column), 'PostcodeNumber DESC
		' DESC', 'LEN(PostcodeNumber)'.
		Dim strPattern As String = "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$"
		' Nothing is tested first because Regex.IsMatch throws on a null input; this way a missing
		' sort order gets the same message as a malformed one. IgnoreCase lets any letter case
		' through.
		If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, strPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
			Throw New ApplicationException("Invalid sort order: " & strOrderBy)
		End If
		Return strOrderBy

	End Function

	''' <summary>
	''' Reads the whole table into memory only to keep its first row.
	''' </summary>
	Friend Shared Function GetDataRow() As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes] with no WHERE condition.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xPostcodes")
							adAdapter.Fill(dtTable)
							' With no ORDER BY, which row comes first is up to SQL Server and can
							' differ between calls. An empty table leaves drFound as Nothing.
							If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		' Nothing means no row was found; callers must test for it.
		Return drFound

	End Function

	''' <summary>
	''' Only the first matching row is returned, with no defined order among several matches.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' Trim removes '@' at both ends of the name. For example, @PostcodeNumber with
				' value 'AB1' adds [PostcodeNumber] = @PostcodeNumber, and SQL Server compares it
				' with 'AB1'.
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			' With no parameters there is no WHERE clause, and the first row of the whole table is
			' returned.
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' The parameter objects join this command's collection, so they cannot be
					' passed to another call afterwards.
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xPostcodes")
							adAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' String values match with LIKE, and any other value with '='. An empty list returns the first
	''' row of the whole table.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'* In addition to the GetDataRow above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************
		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' Only a value whose runtime type is String is compared with LIKE; numbers and
				' DBNull use '='. Inside LIKE, '_' matches any single character and '[' opens a
				' character class, so the value 'AB_1' also matches 'ABX1'. A string with none of
				' '%', '_' or '[' behaves as an exact match.
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					' A DBNull value produces '= NULL', which matches no row under the default
					' ANSI_NULLS setting. A Nothing value leaves the parameter unsupplied, and
					' SqlClient refuses to run the command.
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xPostcodes")
							adAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Returns Nothing when the ID does not exist.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal lngPostcodeID As Long) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the primary key field (PostcodeID).
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					' AddWithValue infers BigInt from the Long argument, the same type the insert
					' and update methods declare.
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						Using dtTable As New DataTable("xPostcodes")
							adAdapter.Fill(dtTable)
							If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
						End Using
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Returns every row; an empty table still yields a DataTable, never Nothing.
	''' </summary>
	Friend Shared Function GetDataTable() As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes] with no WHERE condition.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						' The table is created first so it carries the name xPostcodes; Fill adds
						' the columns from the query result.
						GetDataTable = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An invalid strOrderBy throws from CheckOrderBy before the connection is opened.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes], sorted by the specified field/order combination.
		'* with no WHERE condition.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTableSort = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty parameter list returns every row.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTable = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria are joined with AND, and strOrderBy is checked before the connection is opened.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			' ORDER BY is appended only after the optional WHERE clause, because SQL requires that
			' order; swapping the two steps would give invalid SQL.
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTableSort = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' String values use LIKE, all others '='. An empty list returns every row.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTableLike = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTableLike)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE for string values, '=' for others, then the checked sort. An invalid sort throws before
	''' the connection is opened.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTableLikeSort = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTableLikeSort)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The table comes back empty, not Nothing, when the ID does not exist.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTable = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTable)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' CheckOrderBy still runs, so an invalid sort fails even though the filter is a single key.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataTableSort = New DataTable("xPostcodes")
						adAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty table still yields a DataSet holding an empty xPostcodes table.
	''' </summary>
	Friend Shared Function GetDataSet() As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes] with no WHERE condition.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSet = New DataSet
						' Fill creates the table named xPostcodes inside the new DataSet, so
						' callers can read Tables("xPostcodes").
						adAdapter.Fill(GetDataSet, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An invalid strOrderBy throws before the connection is opened. Rows keep the sorted order
	''' inside the DataSet table.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes], sorted by the specified field/order combination.
		'* with no WHERE condition.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSetSort = New DataSet
						adAdapter.Fill(GetDataSetSort, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty parameter list returns every row in the DataSet.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSet = New DataSet
						adAdapter.Fill(GetDataSet, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria are joined with AND, followed by the checked sort.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSetSort = New DataSet
						adAdapter.Fill(GetDataSetSort, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' String values use LIKE and the others '='; '%', '_' and '[' in a string act as wildcards.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSetLike = New DataSet
						adAdapter.Fill(GetDataSetLike, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE for string values, then the checked sort appended after the WHERE clause.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSetLikeSort = New DataSet
						adAdapter.Fill(GetDataSetLikeSort, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The xPostcodes table is empty when the ID does not exist.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID).
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSet = New DataSet
						adAdapter.Fill(GetDataSet, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The sort is checked even for a single-key lookup, so a bad strOrderBy still throws.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* sorted by the specified field/order combination.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetDataSetSort = New DataSet
						adAdapter.Fill(GetDataSetSort, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Runs the same query as GetDataSet(lngPostcodeID) and returns the same shape.
	''' </summary>
	Friend Shared Function GetRecord(ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based only on the primary key from table [xPostcodes],
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetRecord = New DataSet
						adAdapter.Fill(GetRecord, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Runs the same query as GetDataSet with parameters; an empty list returns every row.
	''' </summary>
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes].
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************


		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetRecord = New DataSet
						adAdapter.Fill(GetRecord, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same as GetRecord with parameters, except that string values use LIKE.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes].
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataRow above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddRange(aspParams)
					Using adAdapter As New SqlDataAdapter(cmCommand)
						GetRecordLike = New DataSet
						adAdapter.Fill(GetRecordLike, "xPostcodes")
					End Using
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	'**************************************************************************************************************
	'* Alternative methods for Select where the Connection object are pass
	'* in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods have an overload for each
	'* Select method above, and they all take a parameter of type
	'* "SqlClient.SqlConnection" as their first parameter.
	'**************************************************************************************************************

	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* using a supplied Connection object.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			' Fill opens scConnection itself if it is closed and closes it again afterwards; an
			' already open connection is left open. A pending transaction on scConnection makes
			' SqlClient refuse the command, since none is attached here.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		' Nothing means no row was found.
		Return drFound

	End Function

	''' <summary>
	''' Same rule as the other connection-only reads: a pending transaction on scConnection makes
	''' the command fail.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' String values use LIKE. scConnection may be closed, because Fill opens and closes it.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'* In addition to the GetDataRow above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Returns Nothing when the ID does not exist; scConnection is left as it was found, open or
	''' closed.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Fill leaves an open scConnection open and a closed one closed.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes] with no WHERE condition,
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' strOrderBy comes before the connection in the Sort overloads. An invalid sort throws before
	''' Fill touches scConnection.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes], sorted by the specified field/order combination,
		'* with no WHERE condition, using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty parameter list returns every row. The parameter objects cannot be reused after this
	''' call.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The sort is checked and appended after the WHERE clause, before the command is built on
	''' scConnection.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE for string values; a pending transaction on scConnection makes the command fail.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableLike = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableLike)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE criteria plus the checked sort, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableLikeSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The table is empty, not Nothing, when the ID does not exist.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' A bad strOrderBy throws even though the filter is a single key.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Fill opens and closes scConnection itself only if it arrived closed.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes] with no WHERE condition,
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An invalid sort throws before scConnection is used.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes], sorted by the specified field/order combination,
		'* with no WHERE condition, using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetSort = New DataSet
					adAdapter.Fill(GetDataSetSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty parameter list returns every row into the xPostcodes table of the DataSet.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria joined with AND, then the checked sort.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetSort = New DataSet
					adAdapter.Fill(GetDataSetSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' String values use LIKE with '%', '_' and '[' as wildcards; others use '='.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetLike = New DataSet
					adAdapter.Fill(GetDataSetLike, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE criteria followed by the checked sort, on the caller's connection.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetLikeSort = New DataSet
					adAdapter.Fill(GetDataSetLikeSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The xPostcodes table is empty when the ID does not exist.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The sort is checked before the command is built.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetSort = New DataSet
					adAdapter.Fill(GetDataSetSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same query as GetDataSet(scConnection, lngPostcodeID).
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based only on the primary key from table [xPostcodes],
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecord = New DataSet
					adAdapter.Fill(GetRecord, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same query as GetDataSet(scConnection, aspParams); an empty list returns every row.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes],
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************


		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecord = New DataSet
					adAdapter.Fill(GetRecord, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same as GetRecord on a connection, except that string values use LIKE.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes],
		'* using a supplied Connection object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecordLike = New DataSet
					adAdapter.Fill(GetRecordLike, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	'**************************************************************************************************************
	'* Alternative methods for Select where the Connection object and SqlTransaction object
	'* are pass in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope. These methods have an overload for each
	'* Select method above, and they all take a parameter of type
	'* "SqlClient.SqlConnection" and "SqlClient.SqlTransaction" for the first two parameters.
	'**************************************************************************************************************

	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* using a supplied Connection object and SqlTransaction object
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			' Attached to stTransaction, so the query sees rows this transaction has written but
			' not yet committed. scConnection must be the connection stTransaction was started on,
			' and it stays open afterwards.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		' Nothing means no row was found, including rows deleted earlier in this transaction.
		Return drFound

	End Function

	''' <summary>
	''' Criteria joined with AND. Uncommitted changes made in stTransaction are visible to this
	''' read.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' String values use LIKE. The read runs inside stTransaction, so uncommitted rows can match.
	''' </summary>
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'* In addition to the GetDataRow above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Returns Nothing when no row with this ID is visible inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long) As DataRow

		'**************************************************************************************************************
		'* Return a single DataRow object from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object and SqlTransaction object.
		'**************************************************************************************************************

		Dim drFound As DataRow = Nothing

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					Using dtTable As New DataTable("xPostcodes")
						adAdapter.Fill(dtTable)
						If dtTable.Rows.Count > 0 Then drFound = dtTable.Rows(0)
					End Using
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataRow: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

		Return drFound

	End Function

	''' <summary>
	''' Returns every row visible inside stTransaction, including its uncommitted inserts.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes] with no WHERE condition,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An invalid sort throws before the command is built on the transaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes], sorted by the specified field/order combination,
		'* with no WHERE condition, using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An empty parameter list returns every row visible inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria, then the checked sort; the read runs inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE for string values, with the read inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableLike = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableLike)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE criteria, checked sort, and the read inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'* In addition to the GetDataTable above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableLikeSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The table is empty when no row with this ID is visible inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTable = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The sort is checked even for a single-key read inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long) As DataTable

		'**************************************************************************************************************
		'* Return a DataTable collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataTable has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataTableSort = New DataTable("xPostcodes")
					adAdapter.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataTable: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The xPostcodes table holds every row visible inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes] with no WHERE condition,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' An invalid sort throws before anything runs on the transaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes], sorted by the specified field/order combination,
		'* with no WHERE condition, using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetSort = New DataSet
					adAdapter.Fill(GetDataSetSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria joined with AND; the read runs inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Criteria, then the checked sort, inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes],
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetSort = New DataSet
					adAdapter.Fill(GetDataSetSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' String values use LIKE, the others '=', inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetLike = New DataSet
					adAdapter.Fill(GetDataSetLike, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' LIKE criteria and the checked sort, inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the supplied criteria (combined with logical "AND" operator),
		'* sorted by the specified field/order combination,
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataSet above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSetLikeSort = New DataSet
					adAdapter.Fill(GetDataSetLikeSort, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' The xPostcodes table is empty when no row with this ID is visible inside stTransaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Return a DataSet collection from table [xPostcodes]
		'* based on the primary key field (PostcodeID),
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetDataSet = New DataSet
					adAdapter.Fill(GetDataSet, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetDataSet: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same query as GetDataSet(scConnection, stTransaction, lngPostcodeID).
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based only on the primary key from table [xPostcodes],
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecord = New DataSet
					adAdapter.Fill(GetRecord, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same query as GetDataSet with parameters on the transaction; an empty list returns every
	''' visible row.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes],
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'**************************************************************************************************************


		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecord = New DataSet
					adAdapter.Fill(GetRecord, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Same as GetRecord on the transaction, except that string values use LIKE.
	''' </summary>
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		'**************************************************************************************************************
		'* Returns the data set based on the supplied criteria (combined with logical "AND" operator),
		'* from table [xPostcodes],
		'* using a supplied Connection object and SqlTransaction object.
		'* The output DataSet has a TableName property set to "xPostcodes".
		'* In addition to the GetDataRow above this allow LIKE comparison for string fileds.
		'* String parameter values are delimeted with wildcard symbol '%' at either ends. For instance, if you
		'* with to perform a search for string that begins with string AAA, add parameter with value AAA%
		'* or if you want to perform search for records with field which has value that contains string AAA,
		'* set parameter value to %AAA%
		'* Non string filed and values below are compared using "=" operator.
		'**************************************************************************************************************

		Try
			Dim p As SqlParameter
			Dim listWhereClauses As New List(Of String)
			Dim strSQL As String = "SELECT [PostcodeID], [PostcodeNumber] " &
								   "FROM [xPostcodes]"
			For Each p In aspParams
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				If TypeOf p.Value Is String Then
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
				Else
					listWhereClauses.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
				End If
			Next p
			If listWhereClauses.Count > 0 Then
				strSQL = strSQL & " WHERE " & Join(listWhereClauses.ToArray, " AND ")
			End If
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddRange(aspParams)
				Using adAdapter As New SqlDataAdapter(cmCommand)
					GetRecordLike = New DataSet
					adAdapter.Fill(GetRecordLike, "xPostcodes")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.GetRecord: Error retrieving data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

#End Region

#Region "Delete Methods"

	''' <summary>
	''' The row count is discarded, so deleting an ID that does not exist is not an error.
	''' </summary>
	Friend Shared Sub Delete(ByVal lngPostcodeID As Long)

		'**************************************************************************************************************
		'* Delete a record from table [xPostcodes]
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "DELETE " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			Using cnConnection As New SqlConnection(gConnectionString)
				cnConnection.Open()
				Using cmCommand As New SqlCommand(strSQL, cnConnection)
					cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
					cmCommand.ExecuteNonQuery()
				End Using
				cnConnection.Close()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Delete: Error deleting data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	'**************************************************************************************************************
	'* Alternative methods for Delete where the Connection object (and SqlTransaction object)
	'* are pass in as a parameter, so that database operations can occur in an
	'* enclosing transaction scope.
	'**************************************************************************************************************

	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngPostcodeID As Long)

		'**************************************************************************************************************
		'* Delete a record from table [xPostcodes], using a supplied Connection object.
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "DELETE " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' scConnection must be open and without a pending transaction; it is left open.
			Using cmCommand As New SqlCommand(strSQL, scConnection)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Delete: Error deleting data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngPostcodeID As Long)

		'**************************************************************************************************************
		'* Delete a record from table [xPostcodes], using a supplied Connection object and SqlTransaction object.
		'**************************************************************************************************************

		Try
			Dim strSQL As String = "DELETE " &
								   "FROM [xPostcodes] " &
								   "WHERE [PostcodeID] = @PostcodeID"
			' The delete stays uncommitted until the caller commits stTransaction, and a rollback
			' restores the row.
			Using cmCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				cmCommand.Parameters.AddWithValue("@PostcodeID", lngPostcodeID)
				cmCommand.ExecuteNonQuery()
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.Delete: Error deleting data from table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Sub

#End Region

#Region "Table Filter Methods"

	''' <summary>
	''' Works only on rows already in dtTable and makes no database call. The parameters become a
	''' DataTable.Select expression joined with AND.
	''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		'**************************************************************************************************************
		'* Look for a row from the given DataTable based on the passed in parameters.
		'* NOTE: With regards to parameters from the database code-base, the
		'* parameter names below need to be of the form of '@FieldName'.
		'* NOTE: This locates the first table record that matches the parameters
		'* because it's assumed it's selecting by primary keys or a unique record.
		'**************************************************************************************************************

		Dim listFilterClauses As New List(Of String)
		Try
			Dim p As SqlParameter
			Dim drFound() As DataRow
			For Each p In aspParams

				'Must have a string beginning with "@" for a parameter name.
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)

				'Add the SqlParameter name/value based on datatype.
				'String datatype delimeted by single quotes (')
				'Boolean datatype as converted below
				'DateTime datatype delimeted by hashes (#)
				'Numeric datatypes
				'All other datatypes, so far an unsupported type of filter.
				If TypeOf p.Value Is String Then
					' Single quotes inside the value are doubled so the expression keeps one
					' string literal: AB'1 becomes 'AB''1'. The name after '@' is used bare as a
					' column name in the Select expression.
					listFilterClauses.Add(p.ParameterName.Substring(1) & " = '" & CStr(p.Value).Replace("'", "''") & "'")
				ElseIf TypeOf p.Value Is Boolean Then
					' CBool concatenates as True or False, giving for example name = 'True'.
					listFilterClauses.Add(p.ParameterName.Substring(1) & " = '" & CBool(p.Value) & "'")
				ElseIf TypeOf p.Value Is Date Then
					' Invariant culture keeps the date text the same whatever the user's regional
					' settings are.
					listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
				ElseIf IsNumeric(p.Value) Then
					' String values are caught by the first branch, so a numeric string such as
					' "123" is compared as text. Invariant culture writes 1.5 as 1.5, never 1,5,
					' which is the decimal form the Select expression parser expects.
					listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
				Else
					' DBNull and any other type end up here, so a row cannot be matched on a NULL
					' column with this method.
					Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
				End If

			Next p

			'Filter the datatable so only one row is return; select the row and return it.
			drFound = dtTable.Select(String.Join(" AND ", listFilterClauses.ToArray))
			' With no parameters the filter is an empty string, and Select then returns every row,
			' so the table's first row comes back. When several rows match, only the first is
			' returned.
			If drFound Is Nothing OrElse drFound.Length = 0 Then
				Return Nothing
			Else
				Return drFound(0)
			End If

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.LookupDataRowFromTable: Error filtering data in table ""xPostcodes"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Uses the same expression building as LookupDataRowFromTable, but returns a new DataTable
	''' built with ImportRow. Changes to the returned rows do not touch dtTable.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		'**************************************************************************************************************
		'* Look for rows from the given DataTable based on the passed in parameters.
		'* Rows that match the criteria specified in the parameters will be contained
		'* in the DataTable returned by this function.
		'* NOTE: With regards to parameters from the database code-base, the
		'* parameter names below need to be of the form of '@FieldName'.
		'**************************************************************************************************************

		Dim listFilterClauses As New List(Of String)
		Dim p As SqlParameter
		Dim drFoundRows() As DataRow
		Dim dtFoundTable As DataTable
		Dim drFoundRow As DataRow
		Try
			dtFoundTable = dtTable.Clone()

			For Each p In aspParams

				'Must have a string beginning with "@" for a parameter name.
				If Not p.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)

				'Add the SqlParameter name/value based on datatype.
				'String datatype delimeted by single quotes (')
				'Boolean datatype as converted below
				'DateTime datatype delimeted by hashes (#)
				'Numeric datatypes
				'All other datatypes, so far an unsupported type of filter.
				If TypeOf p.Value Is String Then
					listFilterClauses.Add(p.ParameterName.Substring(1) & " = '" & CStr(p.Value).Replace("'", "''") & "'")
				ElseIf TypeOf p.Value Is Boolean Then
					listFilterClauses.Add(p.ParameterName.Substring(1) & " = '" & CBool(p.Value) & "'")
				ElseIf TypeOf p.Value Is Date Then
					listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
				ElseIf IsNumeric(p.Value) Then
					listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
				Else
					Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
				End If

			Next p

			'Filter the datatable and add found rows to a temp data table to be returned.
			drFoundRows = dtTable.Select(String.Join(" AND ", listFilterClauses.ToArray))
			If Not drFoundRows Is Nothing Then
				For Each drFoundRow In drFoundRows
					dtFoundTable.ImportRow(drFoundRow)
				Next drFoundRow
			End If

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxPostcodes.LookupDataTableFromTable: Error filtering data in table ""xPostcodes"": " & ex.Message, ex)

		End Try

		' Every failure is rethrown above, so reaching here means the filter ran. No match gives
		' an empty table, never Nothing.
		Return dtFoundTable

	End Function

#End Region

End Class
