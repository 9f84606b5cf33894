Option Explicit On
Option Strict On
Imports System.Data.SqlClient

''' <summary>
''' Shared data access for table xSuburbs. Each operation has three forms: one that opens its own
''' connection from gConnectionString, one that uses a caller's connection, and one that uses a
''' caller's connection and transaction. Every failure except a thread abort is rethrown as
''' ApplicationException with the original kept as InnerException.
''' </summary>
Friend NotInheritable Class clsxSuburbs

	''' <summary>
	''' All members are Shared, so instances hold no state.
	''' </summary>
	Public Sub New()
	End Sub


	' Rebuild a sort clause from the columns of table "xSuburbs"
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

		' Turns a caller-supplied sort list into an ORDER BY body that can only name the two known
		' columns, so no text from the caller reaches the SQL as is. Each comma-separated term
		' must be a column name, optionally followed by ASC or DESC. If any term fails, the whole
		' call throws. Example: "suburbname desc, [xSuburbs].[SuburbID]" becomes "[SuburbName]
		' DESC, [SuburbID]".
		Dim astrColumns() As String = {"SuburbID", "SuburbName"}
		Dim lstTerms As New List(Of String)

		' A null input is treated as empty. An empty or blank input still yields one empty term,
		' which has no parts and throws below, so every Sort overload needs at least one valid
		' column. A trailing comma throws for the same reason.
		For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
			' Splitting on spaces, tabs and line breaks with empty entries removed lets terms such
			' as "  SuburbName   DESC " or names split across lines still match.
			Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			Dim strColumn As String = Nothing
			Dim strDirection As String = String.Empty

			' Only "column" or "column direction" is accepted. Three or more words, such as
			' "SuburbName DESC NULLS", leave strColumn as Nothing and throw.
			If astrParts.Length >= 1 AndAlso astrParts.Length <= 2 Then
				' Brackets are stripped before matching, so "[SuburbName]" and "SuburbName" are
				' the same term. The brackets are added back from the list in a controlled form
				' when the term is rebuilt.
				Dim strName As String = astrParts(0).Replace("[", "").Replace("]", "")
				' A table prefix is allowed and dropped, case-insensitively. "XSUBURBS.SuburbID"
				' and "[xSuburbs].[SuburbID]" both reduce to "SuburbID". Any other prefix is left
				' on and fails the lookup.
				If strName.StartsWith("xSuburbs.", StringComparison.OrdinalIgnoreCase) Then
					strName = strName.Substring("xSuburbs.".Length)
				End If
				' The returned text is the entry from astrColumns, not the caller's text. The
				' output therefore always has the canonical casing. Array.Find gives Nothing when
				' no entry matches, which triggers the throw below.
				strColumn = Array.Find(astrColumns, Function(s As String) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
				If astrParts.Length = 2 Then
					' Only ASC and DESC are accepted, in any case. They are written back
					' upper-cased with a leading space. With no direction the term is emitted bare
					' and the server sorts it ascending.
					If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
						strDirection = " " & astrParts(1).ToUpperInvariant()
					Else
						' An unknown second word invalidates the whole term. It is not ignored, so
						' a typo such as "DSC" fails loudly instead of silently sorting ascending.
						strColumn = Nothing
					End If
				End If
			End If

			' The message quotes the whole original input, not just the failing term, so the
			' caller sees exactly what was passed. Sort overloads call this before any connection
			' is opened, so a bad sort never reaches the server.
			If strColumn Is Nothing Then
				Throw New ApplicationException("Invalid sort order: " & strOrderBy)
			End If

			' Each term is re-bracketed from the fixed column list, so the result holds only the
			' known names and the words ASC and DESC.
			lstTerms.Add("[" & strColumn & "]" & strDirection)
		Next

		' Terms keep the caller's order. Duplicates are not removed, so "SuburbID, SuburbID" is
		' passed on as "[SuburbID], [SuburbID]".
		Return String.Join(", ", lstTerms.ToArray())

	End Function


	' Insert Record - Auto Number ID
	Friend Shared Function Insert(ByVal strSuburbName As String) As Long

		' Inserts a name and returns the identity value the server generated for it. Opens and
		' closes its own connection from gConnectionString. A Nothing name counts as a parameter
		' that was not supplied, and the server rejects the statement.
		Dim lngID As Long

		Try

			' Build SQL
			Const strSQL As String = "INSERT INTO [xSuburbs] ([SuburbName]) VALUES (@SuburbName)"

			' Open connection
			Using scConnection As New SqlConnection(gConnectionString)

				' The INSERT and the SELECT @@Identity must share this one open connection because
				' @@Identity is per session. Read on another connection, it would not refer to
				' this row. If no identity was produced in the session, the scalar is DBNull and
				' CLng throws, which is reported as an insert failure.
				scConnection.Open()

				' Create insert command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameters and set values
					scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

					' Execute command
					scCommand.ExecuteNonQuery()

				End Using

				' Get last ID
				Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)

					' Execute
					lngID = CLng(scCommand.ExecuteScalar)

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			' A thread abort is rethrown unwrapped so callers and the runtime still see it as an
			' abort, not as an ApplicationException.
			Throw
		Catch ex As Exception
			' Every other failure is wrapped with the method name and table, and the original
			' exception is kept as InnerException for the server's own message and error number.
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Reached only after both commands succeed, so the caller never receives a default 0 from
		' a failed insert.
		Return lngID

	End Function


	' Insert Record - Specify ID
	Friend Shared Sub Insert(ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Inserts a row with a caller-chosen SuburbID instead of a generated one. Any server
		' rejection of that ID or name surfaces as an ApplicationException wrapping the
		' SqlException.
		Try

			' Build SQL
			Const strSQL As String = "SET IDENTITY_INSERT [xSuburbs] ON; INSERT INTO [xSuburbs] ([SuburbID], [SuburbName]) VALUES (@SuburbID, @SuburbName); SET IDENTITY_INSERT [xSuburbs] OFF"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The connection must be open before ExecuteNonQuery. Unlike SqlDataAdapter.Fill,
				' that call does not open it.
				scConnection.Open()

				' Create insert command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameters and set values
					scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
					' NVarChar is given no size, so SqlClient derives the length from the value on
					' each call.
					scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

					' Execute command
					scCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Insert Record - Auto Number ID - Transaction Support
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strSuburbName As String) As Long

		' Uses the caller's connection and never opens or closes it, so it must already be open.
		' It must not have a pending SqlTransaction either, because SqlClient refuses to run a
		' command without that transaction set on it. Use the transaction overload in that case.
		Dim lngID As Long

		' Both commands run on scConnection, which keeps the INSERT and the @@Identity read in the
		' same session.
		Try

			' Build SQL
			Const strSQL As String = "INSERT INTO [xSuburbs] ([SuburbName]) VALUES (@SuburbName)"

			' Create insert command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

			' Get last ID
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)

				' Execute
				lngID = CLng(scCommand.ExecuteScalar)

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' The returned ID comes from the caller's session. If the caller later rolls back outside
		' this method, the ID no longer exists.
		Return lngID

	End Function


	' Insert Record - Specify ID - Transaction Support
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Explicit-ID insert on the caller's open connection. The caller owns the connection's
		' lifetime and any later close or dispose.
		Try

			' Build SQL
			Const strSQL As String = "INSERT INTO [xSuburbs] ([SuburbID], [SuburbName]) VALUES (@SuburbID, @SuburbName)"

			' Create insert command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Insert Record - Auto Number ID - Transaction Support
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strSuburbName As String) As Long

		' Both the INSERT and the @@Identity read are enlisted in stTransaction. The second
		' command must also carry the transaction, or SqlClient throws because the connection has
		' a pending transaction. stTransaction must belong to scConnection.
		Dim lngID As Long

		' The new row and its ID are visible only inside the transaction until the caller commits.
		' A rollback discards both.
		Try

			' Build SQL
			Const strSQL As String = "INSERT INTO [xSuburbs] ([SuburbName]) VALUES (@SuburbName)"

			' Create insert command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

			' Get last ID
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

				' Execute
				lngID = CLng(scCommand.ExecuteScalar)

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' The caller decides whether to commit. This method never commits or rolls back, even when
		' it throws.
		Return lngID

	End Function


	' Insert Record - Specify ID - Transaction Support
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Explicit-ID insert inside the caller's transaction. The transaction must have been
		' started on scConnection.
		Try

			' Build SQL
			Const strSQL As String = "INSERT INTO [xSuburbs] ([SuburbID], [SuburbName]) VALUES (@SuburbID, @SuburbName)"

			' Create insert command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
				' The name parameter has the same rule as the other inserts: a Nothing value is
				' not sent as NULL and the statement fails.
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Insert: Error inserting record to table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified ID
	Friend Shared Sub Update(ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Sets SuburbName for one ID on a new connection. The affected-row count is ignored, so an
		' ID with no row completes without error.
		Try

			' Build SQL
			Const strSQL As String = "UPDATE [xSuburbs] SET [SuburbName] = @SuburbName WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' Opened explicitly because ExecuteNonQuery needs an open connection.
				scConnection.Open()

				' Create update command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameters and set values
					scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
					' Parameter order does not matter to SqlClient; values bind by name, not by
					' position.
					scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

					' Execute command
					scCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified Key parameters - Builds query dynamically
	Friend Shared Sub Update(ByVal lngSuburbID As Long, ByVal ParamArray aspParams() As SqlParameter)

		' Builds the SET list from the parameters. Each parameter's name without the '@' is taken
		' as the column it updates. At least one parameter is required: with none the SET list is
		' empty and the server rejects the statement.
		Dim strSQL As String
		' Holds one "[Column] = @Column" fragment per parameter, in the order given.
		Dim lstFields As New List(Of String)

		Try

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				' The check is only for a leading '@'. Anything after it becomes the bracketed
				' column name, so it must match a column of xSuburbs exactly.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' For example, @SuburbName gives "[SuburbName] = @SuburbName", and the full
					' statement is "UPDATE [xSuburbs] SET [SuburbName] = @SuburbName WHERE
					' [SuburbID] = @SuburbID". Do not pass @SuburbID here as well: it would be
					' declared twice and the batch fails.
					lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "UPDATE [xSuburbs] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The caller's SqlParameter objects are attached to this command's collection. A
				' parameter that already belongs to another command's collection is refused by
				' SqlClient, so build new ones for each call.
				scConnection.Open()

				' Create update command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add ID parameter and set value
					scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID

					' Add parameters
					scCommand.Parameters.AddRange(aspParams)

					' Execute command
					scCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified ID - Transaction Support
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Caller-connection form of the single-field update. The connection must be open and must
		' have no pending transaction.
		Try

			' Build SQL
			Const strSQL As String = "UPDATE [xSuburbs] SET [SuburbName] = @SuburbName WHERE [SuburbID] = @SuburbID"

			' Create update command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
				' No row count is checked. A missing ID leaves the table unchanged and raises no
				' error.
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified Key parameters - Builds query dynamically - Transaction Support
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long, ByVal ParamArray aspParams() As SqlParameter)

		' Dynamic SET update on the caller's open connection, with the same naming rules as the
		' self-connecting form. The WHERE clause is fixed to SuburbID.
		Dim strSQL As String
		Dim lstFields As New List(Of String)

		Try

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				' A name without '@' aborts before anything is sent, so no partial update can
				' occur.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' TrimStart removes only leading '@' characters, so "@SuburbName" maps to
					' column [SuburbName].
					lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "UPDATE [xSuburbs] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [SuburbID] = @SuburbID"

			' Create update command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add ID parameter and set value
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID

				' Add parameters
				scCommand.Parameters.AddRange(aspParams)

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified ID - Transaction Support
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long, ByVal strSuburbName As String)

		' Update enlisted in stTransaction. The change stays uncommitted until the caller commits.
		Try

			' Build SQL
			Const strSQL As String = "UPDATE [xSuburbs] SET [SuburbName] = @SuburbName WHERE [SuburbID] = @SuburbID"

			' Create update command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameters and set values
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID
				' SuburbID is typed BigInt here. The read methods infer the same type from a Long
				' through AddWithValue.
				scCommand.Parameters.Add("@SuburbName", SqlDbType.NVarChar).Value = strSuburbName

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Complex Update by specified Key parameters - Builds query dynamically - Transaction Support
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long, ByVal ParamArray aspParams() As SqlParameter)

		' Dynamic SET update inside the caller's transaction. At least one parameter is required,
		' and @SuburbID is reserved for the key.
		Dim strSQL As String
		Dim lstFields As New List(Of String)

		Try

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				' Validation throws before the command exists, so the transaction is untouched by
				' a bad name. The caller still decides whether to roll back.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Fragments are joined with ", " in the order given. For example, @SuburbName
					' then @Other gives "SET [SuburbName] = @SuburbName, [Other] = @Other".
					lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "UPDATE [xSuburbs] SET " & String.Join(", ", lstFields.ToArray()) & " WHERE [SuburbID] = @SuburbID"

			' Create update command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add ID parameter and set value
				scCommand.Parameters.Add("@SuburbID", SqlDbType.BigInt).Value = lngSuburbID

				' Add parameters
				scCommand.Parameters.AddRange(aspParams)

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Update: Error updating record in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Get single DataRow
	Friend Shared Function GetDataRow() As DataRow

		' Returns the first row of the whole table, or Nothing when it is empty. Without ORDER BY
		' the server guarantees no order, so which row comes first is not fixed.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' Fill would open a closed connection itself. Opening here keeps the explicit Open
				' and Close pairing used throughout the class.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						Using dtTable As New DataTable("xSuburbs")

							' Fill table
							daAdapter.Fill(dtTable)

							' Check result
							If dtTable.Rows.Count > 0 Then
								' Only the first row is returned even if several were read. An
								' empty result leaves drRow as Nothing.
								drRow = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Nothing is a normal result meaning no row, not an error. Failures always throw.
		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically
	Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Equality filter built from the parameters, combined with AND. Returns the first matching
		' row or Nothing. With no parameters there is no WHERE clause and the first row of the
		' table is returned.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			' One "[Column] = @Column" fragment per parameter. The column name is the parameter
			' name with '@' trimmed from both ends.
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				' Parameter names double as column names. A name without '@' is refused before any
				' SQL is built.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' For example, @SuburbName gives "[SuburbName] = @SuburbName". A DBNull value
					' compares with = and, under default ANSI NULL rules, matches no row.
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				' Join here is the Visual Basic Strings.Join. For example, @SuburbID and
				' @SuburbName give "WHERE [SuburbID] = @SuburbID AND [SuburbName] = @SuburbName".
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The caller's SqlParameter objects are attached to this command, so each call
				' needs new parameter objects.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						Using dtTable As New DataTable("xSuburbs")

							' Fill table
							daAdapter.Fill(dtTable)

							' Check result
							If dtTable.Rows.Count > 0 Then
								' If several rows match, the one returned depends on server order,
								' because no ORDER BY is applied.
								drRow = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Nothing means no matching row.
		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically
	Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Like GetDataRow(ParamArray), except that string values are matched with LIKE. No
		' wildcards are added, so the caller puts % or _ in the value. For example, "North%"
		' matches names beginning with North.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' The choice is made on the runtime type of Value. Non-string values,
					' including DBNull and Nothing, use "=", never LIKE.
					If TypeOf spParam.Value Is String Then
						' For example, @SuburbName = "%view%" gives "[SuburbName] LIKE
						' @SuburbName". Without wildcards this acts as an exact match.
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						' Numbers such as @SuburbID keep exact equality because LIKE is meaningful
						' only for text.
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				' All conditions are combined with AND, so every parameter must match.
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						Using dtTable As New DataTable("xSuburbs")

							' Fill table
							daAdapter.Fill(dtTable)

							' Check result
							If dtTable.Rows.Count > 0 Then
								' The first of possibly many partial matches is returned. Their
								' order is not fixed.
								drRow = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			' The message names GetDataRow although this is GetDataRowLike. Search logs by table
			' name, not by method.
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get single DataRow by specified ID
	Friend Shared Function GetDataRow(ByVal lngSuburbID As Long) As DataRow

		' Returns the row for one ID or Nothing. The Long is passed with AddWithValue, which makes
		' it a BigInt parameter.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						Using dtTable As New DataTable("xSuburbs")

							' Fill table
							daAdapter.Fill(dtTable)

							' Check result
							If dtTable.Rows.Count > 0 Then
								' Only the first row is kept if the ID appears more than once.
								drRow = dtTable.Rows(0)
							End If

						End Using

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	' Get DataTable
	Friend Shared Function GetDataTable() As DataTable

		' Reads every row into a new table named "xSuburbs". An empty table, not Nothing, means
		' there are no rows.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The returned DataTable is not disposed here. It belongs to the caller after
				' return.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Assigned only inside the Try. Any failure throws, so a returned value is always a filled
		' table.
		Return dtTable

	End Function

	' Get DataTable - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		' Whole table, sorted. The sort text is checked by BuildOrderBy first, so an invalid or
		' empty sort throws before the connection opens.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' Only the rebuilt ORDER BY text is appended to the SQL, never the caller's raw
				' string.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Row order in the table follows the validated ORDER BY.
		Return dtTable

	End Function


	' Get DataTable - Filter - Builds query dynamically
	Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality-filtered table. With no parameters it returns every row.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Column name is the parameter name with '@' trimmed from both ends. Each
					' value travels as a SqlParameter, not as SQL text.
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				' All fragments are joined with AND, so adding a parameter can only narrow the
				' result.
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' An empty table means no row matched.
		Return dtTable

	End Function


	' Get DataTable - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality filter plus sort. The sort is checked first, so a bad sort throws even when the
		' filter is valid.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			' Same fragment rules as GetDataTable(ParamArray).
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' For example, @SuburbName gives "[SuburbName] = @SuburbName".
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				' WHERE is added only when there is at least one parameter, so ORDER BY can follow
				' either form.
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' ORDER BY must come after WHERE in T-SQL, which is why it is appended last.
			strSQL &= " ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Filter - Builds query dynamically
	Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' String values use LIKE with caller-supplied wildcards. Other values use "=". With no
		' parameters every row is returned.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' The type test is on the value. A numeric value supplied as a string is
					' matched with LIKE, not "=".
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				' Conditions are combined with AND.
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE filter plus validated sort. An invalid sort throws before any filter is built.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Wildcards come only from the value. For example, "_ast%" matches any first
					' letter followed by "ast".
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Appended after WHERE so the statement stays valid with or without filters.
			strSQL &= " ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable by specified ID
	Friend Shared Function GetDataTable(ByVal lngSuburbID As Long) As DataTable

		' Table form of the ID lookup. It holds zero rows when the ID does not exist.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' An empty table means the ID does not exist. Failures throw instead.
		Return dtTable

	End Function

	' Get DataTable by specified ID - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngSuburbID As Long) As DataTable

		' ID lookup with a validated sort. The sort is checked even though the WHERE is fixed on
		' SuburbID.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The sort text was already rebuilt by BuildOrderBy before this point.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create table
						dtTable = New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataSet
	Friend Shared Function GetDataSet() As DataSet

		' Fills a new DataSet with one table named "xSuburbs". Callers reach it as
		' Tables("xSuburbs"), not by the adapter's default name "Table".
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				' The DataSet is created inside the adapter block but handed to the caller, who
				' owns it.
				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' Always holds the "xSuburbs" table after success, even when it has no rows.
		Return dsDataSet

	End Function

	' Get DataSet - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

		' DataSet form of the sorted full read. An invalid sort throws before any connection is
		' opened.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Filter - Builds query dynamically
	Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' DataSet form of the equality filter. The table name is fixed to "xSuburbs" whatever the
		' filter is.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' DataSet form of the equality filter with a validated sort.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' ORDER BY follows WHERE. Only the rebuilt sort text is appended.
			strSQL &= " ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Filter - Builds query dynamically
	Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' DataSet form of the LIKE filter. The caller supplies any % or _ wildcards.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					' Only String values switch to LIKE. All other values compare with "=".
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' DataSet form of the LIKE filter with a validated sort.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID
	Friend Shared Function GetDataSet(ByVal lngSuburbID As Long) As DataSet

		' DataSet holding the row for one ID, in table "xSuburbs". That table is empty when the ID
		' does not exist.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngSuburbID As Long) As DataSet

		' ID lookup into a DataSet with a validated sort.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID ORDER BY " & strOrderBy

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID
	Friend Shared Function GetRecord(ByVal lngSuburbID As Long) As DataSet

		' Same query and result shape as GetDataSet(lngSuburbID). Only the method name in the
		' error message differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Builds query dynamically
	Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSet(ParamArray), equality filter combined with AND. Only the error text
		' differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Builds query dynamically
	Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSetLike(ParamArray). Strings match with LIKE using the caller's
		' wildcards, and other values use "=".
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Open connection 
			Using scConnection As New SqlConnection(gConnectionString)

				scConnection.Open()

				' Create command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Set parameters
					scCommand.Parameters.AddRange(aspParams)

					' Create adapter
					Using daAdapter As New SqlDataAdapter(scCommand)

						' Create dataset
						dsDataSet = New DataSet()

						' Fill dataset
						daAdapter.Fill(dsDataSet, "xSuburbs")

					End Using

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get single DataRow - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

		' First row of the table on the caller's connection. Fill opens the connection if it is
		' closed and restores it afterwards. The connection must not have a pending transaction;
		' use the transaction overload for that.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Equality filter on the caller's connection. Returns the first match or Nothing.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically - Transaction Support
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' LIKE filter on the caller's connection. Returns the first match or Nothing, and
		' wildcards come from the values.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	' Get single DataRow by specified ID - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataRow

		' ID lookup on the caller's connection. Returns Nothing when the ID does not exist.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get DataTable - Transaction Support
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		' Full read on the caller's connection. The connection's open or closed state is the same
		' after the call as before it.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

		' Sort comes first in the argument list, and the connection follows it. An invalid sort
		' throws before the connection is used.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality-filtered table on the caller's connection. With no parameters it returns every
		' row.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality filter plus validated sort on the caller's connection.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-filtered table on the caller's connection.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE filter plus validated sort on the caller's connection.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable by specified ID - Transaction Support
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataTable

		' ID lookup into a table on the caller's connection.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable by specified ID - Transaction Support
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataTable

		' ID lookup with a validated sort on the caller's connection.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataSet - Transaction Support
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

		' DataSet form of the full read on the caller's connection. The table is named "xSuburbs".
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet - Transaction Support - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

		' Sorted DataSet on the caller's connection. The sort is rebuilt before use.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality filter plus validated sort into a DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-filtered DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE filter plus validated sort into a DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID - Transaction Support
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataSet

		' ID lookup into a DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID - Transaction Support
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataSet

		' ID lookup with a validated sort into a DataSet on the caller's connection.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long) As DataSet

		' Same as GetDataSet(scConnection, lngSuburbID). Only the error text differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Builds query dynamically
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSet(scConnection, ParamArray). Only the error text differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Builds query dynamically
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSetLike(scConnection, ParamArray). Only the error text differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get single DataRow - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

		' First row read inside stTransaction, so uncommitted changes made earlier in that
		' transaction are visible. stTransaction must belong to scConnection.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Equality filter inside the caller's transaction. Returns the first match or Nothing.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get single DataRow - Filter - Builds query dynamically - Transaction Support
	Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' LIKE filter inside the caller's transaction. Returns the first match or Nothing.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function

	' Get single DataRow by specified ID - Transaction Support
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long) As DataRow

		' ID lookup inside the transaction. A row inserted earlier in the same transaction is
		' found before commit.
		Dim drRow As DataRow = Nothing

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					Using dtTable As New DataTable("xSuburbs")

						' Fill table
						daAdapter.Fill(dtTable)

						' Check result
						If dtTable.Rows.Count > 0 Then
							drRow = dtTable.Rows(0)
						End If

					End Using

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataRow: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return drRow

	End Function


	' Get DataTable - Transaction Support
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' Full read inside the caller's transaction into a table named "xSuburbs".
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		' Validated sort, read inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality-filtered table inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' Equality filter plus validated sort inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataTable - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE-filtered table inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		' LIKE filter plus validated sort inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable by specified ID - Transaction Support
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long) As DataTable

		' ID lookup into a table inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function

	' Get DataTable by specified ID - Transaction Support
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long) As DataTable

		' ID lookup with a validated sort inside the caller's transaction.
		Dim dtTable As DataTable

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create table
					dtTable = New DataTable("xSuburbs")

					' Fill table
					daAdapter.Fill(dtTable)

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataTable: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dtTable

	End Function


	' Get DataSet - Transaction Support
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' DataSet form of the full read inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet - Transaction Support - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

		' Sorted DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality-filtered DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Equality filter plus validated sort into a DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Filter - Builds query dynamically
	Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE-filtered DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet - Transaction Support - Filter - Builds query dynamically - Sort
	Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' LIKE filter plus validated sort into a DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Validate sort order
			strOrderBy = BuildOrderBy(strOrderBy)

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			strSQL &= " ORDER BY " & strOrderBy

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID - Transaction Support
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long) As DataSet

		' ID lookup into a DataSet inside the caller's transaction.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetDataSet: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function

	' Get DataSet by specified ID - Transaction Support
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long) As DataSet

		' Same as GetDataSet(scConnection, stTransaction, lngSuburbID). Only the error text
		' differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Const strSQL As String = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Builds query dynamically
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSet(scConnection, stTransaction, ParamArray). Only the error text
		' differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Get DataSet - Transaction Support - Builds query dynamically
	Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

		' Same as GetDataSetLike(scConnection, stTransaction, ParamArray). Only the error text
		' differs.
		Dim dsDataSet As DataSet

		Try

			' Build SQL
			Dim strSQL As String
			Dim lstFields As New List(Of String)

			' Validate parameters and build field list
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf spParam.Value Is String Then
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
					Else
						lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
					End If
				End If
			Next

			' Build SQL
			strSQL = "SELECT [SuburbID], [SuburbName] FROM [xSuburbs]"

			' Apply WHERE
			If lstFields.Count > 0 Then
				strSQL &= " WHERE " & Join(lstFields.ToArray(), " AND ")
			End If

			' Create command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Set parameters
				scCommand.Parameters.AddRange(aspParams)

				' Create adapter
				Using daAdapter As New SqlDataAdapter(scCommand)

					' Create dataset
					dsDataSet = New DataSet()

					' Fill dataset
					daAdapter.Fill(dsDataSet, "xSuburbs")

				End Using

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.GetRecord: Error retrieving data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

		Return dsDataSet

	End Function


	' Delete by specified ID
	Friend Shared Sub Delete(ByVal lngSuburbID As Long)

		' Deletes one ID on a new connection. The affected-row count is ignored, so deleting an ID
		' that does not exist succeeds silently.
		Try

			' Build SQL
			Const strSQL As String = "DELETE FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Open connection
			Using scConnection As New SqlConnection(gConnectionString)

				' If the command throws, Close below is skipped, but the Using block still
				' disposes the connection.
				scConnection.Open()

				' Create delete command
				Using scCommand As New SqlCommand(strSQL, scConnection)

					' Add parameter and set value
					scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

					' Execute command
					scCommand.ExecuteNonQuery()

				End Using

				' Close connection
				scConnection.Close()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Delete: Error deleting data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Delete by specified ID - Transaction Support
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngSuburbID As Long)

		' Delete on the caller's connection, which must already be open and have no pending
		' transaction.
		Try

			' Build SQL
			Const strSQL As String = "DELETE FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create delete command
			Using scCommand As New SqlCommand(strSQL, scConnection)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Delete: Error deleting data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Delete by specified ID - Transaction Support
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSuburbID As Long)

		' Delete enlisted in the caller's transaction. The row stays in place for other sessions
		' until the caller commits.
		Try

			' Build SQL
			Const strSQL As String = "DELETE FROM [xSuburbs] WHERE [SuburbID] = @SuburbID"

			' Create delete command
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

				' Add parameter and set value
				scCommand.Parameters.AddWithValue("@SuburbID", lngSuburbID)

				' Execute command
				scCommand.ExecuteNonQuery()

			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.Delete: Error deleting data from table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Sub


	' Lookup and return a single DataRow from a DataTable
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

		' Filters rows already in memory with DataTable.Select. No database round trip is made.
		' The expression is built in DataTable syntax, not T-SQL. Each parameter name without its
		' leading '@' is used as an unbracketed column name, so names must be plain identifiers
		' that exist in dtTable. Returns the first matching row itself, or Nothing when none
		' match.
		Dim strFilters As New List(Of String)

		Try

			' Generate Select statement filters
			For Each spParam As SqlParameter In aspParams
				' Only the leading '@' is checked. The rest of the name is passed into the filter
				' expression as a column name.
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf (spParam.Value) Is String Then
						' Strings are quoted and embedded single quotes doubled so they stay
						' inside the literal. For example, a value of O'Brien gives "SuburbName =
						' 'O''Brien'". String comparison follows dtTable.CaseSensitive.
						strFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
					ElseIf (TypeOf (spParam.Value) Is Boolean) Then
						' A Boolean concatenates as True or False and is compared as a quoted
						' literal, for example "Active = 'True'".
						strFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
					ElseIf (TypeOf (spParam.Value) Is Date) Then
						' Dates are written between # marks using the invariant culture's general
						' pattern. The month/day/year layout is therefore the same whatever the
						' user's regional settings are.
						strFilters.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
					ElseIf (IsNumeric(spParam.Value)) Then
						' Numbers are formatted with the invariant culture so the decimal
						' separator is always '.'. For example, 42 gives "SuburbID = 42" and
						' 1234.5 gives "SuburbID = 1234.5". Numeric strings never reach this
						' branch because strings are handled first.
						strFilters.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
					Else
						' Any other value type is rejected instead of guessed at. This includes
						' DBNull, which names System.DBNull in the message. Columns cannot be
						' matched against NULL here.
						Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
					End If
				End If
			Next

			' Select and return records
			Dim dwResults As DataRow() = dtTable.Select(String.Join(" AND ", strFilters.ToArray))

			' With no parameters the joined filter is empty and Select returns every row, so the
			' result is simply the table's first row.
			If dwResults Is Nothing OrElse dwResults.Length = 0 Then
				Return Nothing
			Else
				Return dwResults(0)
			End If

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.LookupDataRowFromTable: Error filtering data in table ""xSuburbs"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Same filter rules as LookupDataRowFromTable, but every match is copied into a new table with
	''' dtTable's schema. The result is never Nothing after a successful call. When nothing matches
	''' it is an empty table with the same columns.
	''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Dim dtResults As DataTable
		Dim strFilters As New List(Of String)

		Try

			' Clone copies columns and constraints but no rows. The matches must be imported into
			' it because a DataRow can belong to only one table.
			dtResults = dtTable.Clone()

			' Generate Select statement filters
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				Else
					If TypeOf (spParam.Value) Is String Then
						strFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
					ElseIf (TypeOf (spParam.Value) Is Boolean) Then
						strFilters.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
					ElseIf (TypeOf (spParam.Value) Is Date) Then
						strFilters.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
					ElseIf (IsNumeric(spParam.Value)) Then
						strFilters.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
					Else
						Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
					End If
				End If
			Next

			' Select and append records
			Dim dwResults As DataRow() = dtTable.Select(String.Join(" AND ", strFilters.ToArray))

			If Not dwResults Is Nothing Then
				For Each drRow As DataRow In dwResults
					' ImportRow copies values and row state. Edits to the returned rows do not
					' change dtTable, and the reverse is also true.
					dtResults.ImportRow(drRow)
				Next
			End If

		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New System.ApplicationException("clsxSuburbs.LookupDataTableFromTable: Error filtering data in table ""xSuburbs"": " & ex.Message, ex)
		End Try

		' With no parameters the result is a full copy of dtTable's rows.
		Return dtResults

	End Function


End Class
