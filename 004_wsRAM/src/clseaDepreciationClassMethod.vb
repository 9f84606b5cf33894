' Provides shared methods that insert, update, read and delete rows of [eaDepreciationClassMethod]
' through parameterized SqlClient commands. Most operations come in three forms: one opens and
' closes its own connection from ApplicationVariables.gConnectionString, one uses an open
' SqlConnection the caller owns, and one also enlists the caller's SqlTransaction. Filtered reads
' turn each SqlParameter name into a column test joined with AND, the Like forms use LIKE for
' string values, and the Sort forms append an ORDER BY clause checked by SafeOrderBy. Two lookup
' methods filter a DataTable already in memory instead of querying the server. Failures other than
' ThreadAbortException are rethrown as ApplicationException with the original as InnerException.
Imports System.Data.SqlClient

	''' <summary>
	''' SQL table data access layer provider class, provides access to data stored in table [eaDepreciationClassMethod].
	''' </summary>
	Friend NotInheritable Class clseaDepreciationClassMethod

#Region " Methods "

		#Region " INSERT Methods "
        
		#Region " INSERT connection managed "

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
		''' <returns>The identity value assigned to the new record.</returns>
		Friend Shared Function Insert(strDepreciationClassMethodDescription As String) As Long
			' Holds the identity read back after the insert. It is returned only after the Using
			' block has closed the connection, and any failure leaves through the Catch instead of
			' returning a value.
			Dim lngID As Long
            
			' Everything that can fail, from opening the connection to converting the identity,
			' sits inside this Try, so callers see a single exception type.
			Try
				' The ID column is left out so the server assigns it from the table's identity.
				' The description travels only as a parameter and is never spliced into the
				' statement text.
				Dim strSQL As String = "INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodDescription)"

				' A fresh connection is built from the shared connection string for this one call.
				' Using disposes it even when the insert throws, so the connection is not left
				' open.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)

					' Open must come before either command runs, because ExecuteNonQuery and
					' ExecuteScalar do not open a connection themselves.
					cnData.Open()
					
					' The insert command is disposed before the identity query is built, but both
					' use cnData, which keeps them in the same server session.
					Using cmdInsert As New SqlCommand(strSQL, cnData)
                        
                        ' NVarChar is given with no size, so the provider sizes the parameter from
                        ' the value. The string is passed as given, with no trimming and no
                        ' conversion of Nothing to DBNull.
                        cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                        ' The affected-row count is ignored; a failed insert shows up as an
                        ' exception, not as a zero count.
                        cmdInsert.ExecuteNonQuery()
					End Using
					
                    ' @@Identity returns the last identity value created in the current session,
                    ' so this query has to run after the insert and on the same open connection;
                    ' on another connection it would not report this row.
                    Using cmdNewID As New SqlCommand("SELECT @@Identity", cnData)
                        ' The scalar comes back as a numeric value and CType narrows it to Long.
                        ' If the session has produced no identity, the result is DBNull, the cast
                        ' throws and the Catch wraps the error.
                        lngID = CType(cmdNewID.ExecuteScalar(), Long)
                    End Using

					' Closing here only releases the connection a little earlier; End Using would
					' close it anyway.
					cnData.Close()
					
				End Using
			Catch ex As System.Threading.ThreadAbortException
                ' ThreadAbortException is rethrown bare so an aborting thread is not reported as a
                ' data error. This Catch must stay ahead of the general one, which would otherwise
                ' take it.
                Throw
			Catch ex As Exception
                ' Any other failure becomes an ApplicationException prefixed with the method and
                ' table name; the original exception is kept as InnerException so its type and
                ' stack remain available.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

			' Reached only when every step succeeded, so the value is the identity just read.
			Return lngID
		End Function

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The identity value to assign to the new record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
		Friend Shared Sub Insert(lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)
			
			' One Try covers all three statements of the batch, so a failure in any of them is
			' reported as an insert error.
			Try

                ' The ID comes from the caller. The statement turns IDENTITY_INSERT ON for the
                ' table around the insert, and a duplicate fails if a key or unique constraint
                ' covers the column.
                Dim strSQL As String = "SET IDENTITY_INSERT [eaDepreciationClassMethod] ON; INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodID], [DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodID, @DepreciationClassMethodDescription); SET IDENTITY_INSERT [eaDepreciationClassMethod] OFF"
                
				' A connection of its own again. IDENTITY_INSERT is a per-session setting, so
				' keeping the ON, the INSERT and the OFF in one batch on one connection is what
				' lets the explicit ID through.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)

					' Opened before the command runs; nothing in this method reopens a closed
					' connection.
					cnData.Open()

					' One command carries all three statements, so ExecuteNonQuery sends them to
					' the server as a single batch.
					Using cmdInsert As New SqlCommand(strSQL, cnData)
						
                        ' BigInt is the 64-bit SQL type that matches the Long argument, so no key
                        ' value is narrowed on the way.
                        cmdInsert.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                        ' The same NVarChar binding as the identity-assigning overload, so both
                        ' insert paths store the description the same way.
                        cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                        ' When an explicit ID is larger than the table's current identity value,
                        ' SQL Server raises the identity to it, so later inserts without an ID
                        ' continue above this value.
                        cmdInsert.ExecuteNonQuery()
					End Using

					' Early close; the connection would also close when End Using disposes it.
					cnData.Close()
					
				End Using

			Catch ex As System.Threading.ThreadAbortException
                ' The bare rethrow keeps thread aborts out of the wrapping below.
                Throw
			Catch ex As Exception
                ' The message text is the same as in the other Insert overloads; the server's own
                ' error is in InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		#End Region

		#Region " INSERT connection supplied "

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
		''' <returns>The identity value assigned to the new record.</returns>
		Friend Shared Function Insert(scConnection As SqlConnection, strDepreciationClassMethodDescription As String) As Long			
			' The caller owns scConnection: it must already be open, and this method neither
			' opens, closes nor disposes it.
			Dim lngID As Long

			' Wraps both commands, so a failure in either one is reported with the same Insert
			' prefix.
			Try
				' The same identity-assigned insert as the connection-managed form; only where the
				' connection comes from differs.
				Dim strSQL As String = "INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodDescription)"
				' The command has no transaction attached. If the caller has a local transaction
				' pending on this connection, SqlCommand refuses to run without it, and the
				' overload that takes a SqlTransaction has to be used.
				Using cmdInsert As New SqlCommand(strSQL, scConnection)
					
                    ' The value is sent as a parameter, so quotes or other special characters in
                    ' the description need no escaping.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                    ' Any server error, such as a constraint violation, is raised here and turned
                    ' into an ApplicationException by the Catch.
                    cmdInsert.ExecuteNonQuery()
				End Using
				' This query must stay on scConnection: @@Identity is per session, so only the
				' connection that ran the insert can report the new ID.
				Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection)
                    ' Converted the same way as in the connection-managed overload; a DBNull
                    ' result would fail the cast.
                    lngID = CType(cmdNewID.ExecuteScalar(), Long)
				End Using
			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass straight through, as everywhere in this class.
                Throw
			Catch ex As Exception
                ' Even after this exception the caller's connection stays open and remains the
                ' caller's to close.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

			' The returned identity belongs to a row already written through the caller's
			' connection.
			Return lngID
		End Function

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The identity value to assign to the new record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
		Friend Shared Sub Insert(scConnection As SqlConnection, lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)

			' One Try around the single command.
			Try
			
                ' Unlike the connection-managed overload with an explicit ID, this statement does
                ' not switch IDENTITY_INSERT. For an identity column the caller must already have
                ' set IDENTITY_INSERT ON for this table on scConnection, or the server rejects the
                ' explicit value.
                Dim strSQL As String = "INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodID], [DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodID, @DepreciationClassMethodDescription)"

                ' Bound to the caller's connection without a transaction.
                Using cmdInsert As New SqlCommand(strSQL, scConnection)
						
                    ' The explicit key is sent as BigInt, matching the Long argument.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The description is bound exactly as in the identity-assigning overloads.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                    ' Nothing is read back afterwards, since the caller already knows the ID it
                    ' supplied.
                    cmdInsert.ExecuteNonQuery()
                End Using
			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are not wrapped.
                Throw
			Catch ex As Exception
                ' The caller's connection is neither closed nor reset when this is thrown.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try
			
		End Sub

		#End Region
        
		#Region " INSERT connection and transaction supplied "

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
		''' <returns>The identity value assigned to the new record.</returns>
		Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, strDepreciationClassMethodDescription As String) As Long	
			' Holds the identity read inside the caller's transaction.
			Dim lngID As Long

			' Both commands run in this Try, so either failure is reported with the Insert prefix.
			Try
				' The same identity-assigned insert as in the other two forms.
				Dim strSQL As String = "INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodDescription)"
				' The three-argument constructor enlists the command in stTransaction, which has
				' to belong to scConnection. The new row stays uncommitted until the caller
				' commits.
				Using cmdInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' Bound as in every Insert overload, as NVarChar with no fixed size.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription
                    ' If this throws, the transaction is left as it is; committing or rolling back
                    ' stays the caller's decision.
                    cmdInsert.ExecuteNonQuery()
				End Using
				' The identity query joins the same transaction and session, so it sees the ID of
				' the uncommitted insert.
				Using cmdNewID As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                    ' If the caller later rolls back, the returned ID names a row that no longer
                    ' exists.
                    lngID = CType(cmdNewID.ExecuteScalar(), Long)
				End Using
			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through unwrapped.
                Throw
			Catch ex As Exception
                ' Wrapping does not roll back stTransaction; the caller still has to end it.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

			' Returned while the insert is still pending inside the caller's transaction.
			Return lngID
		End Function

		''' <summary>
		''' Inserts a record into the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The identity value to assign to the new record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
        Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)

			' One Try around the single enlisted command.
			Try
				' As with the connection-supplied form, IDENTITY_INSERT is not switched here; for
				' an identity column it must already be ON for this table in the caller's session.
				Dim strSQL As String = "INSERT INTO [eaDepreciationClassMethod] ([DepreciationClassMethodID], [DepreciationClassMethodDescription]) VALUES (@DepreciationClassMethodID, @DepreciationClassMethodDescription)"
				' Enlisted in stTransaction, so the explicit-ID row commits or rolls back together
				' with the caller's other work.
				Using cmdInsert As New SqlCommand(strSQL, scConnection, stTransaction)
					
                    ' BigInt again, so the full Long range of the key reaches the server.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The description is bound the same way as in every other insert.
                    cmdInsert.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                    ' The row count is ignored; success is the absence of an exception.
                    cmdInsert.ExecuteNonQuery()
				End Using
			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are not wrapped.
                Throw
			Catch ex As Exception
                ' The transaction stays open after this error, for the caller to roll back or
                ' continue.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Insert: Error inserting record to table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try
			
		End Sub

		#End Region
        
		#End Region

		#Region " UPDATE Methods "

		#Region " UPDATE connection managed "

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
        Friend Shared Sub Update(lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)
            
			' The Try covers opening, binding and executing.
			Try
            
                ' Only the description is changed; the key appears only in WHERE and is never
                ' rewritten.
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET [DepreciationClassMethodDescription] = @DepreciationClassMethodDescription WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"

                ' Connection-managed like the matching Insert: built, opened and disposed within
                ' this call.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Must be open before ExecuteNonQuery runs.
                    cnData.Open()

			
                    ' A fresh command for each call; nothing is cached between calls.
                    Using cmdUpdate As New SqlCommand(strSQL, cnData)
						
                        ' The key is typed BigInt explicitly, whereas the read methods use
                        ' AddWithValue and let the provider infer the type from the Long.
                        cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                        ' The new description replaces the old one whole; Nothing is not converted
                        ' to DBNull here.
                        cmdUpdate.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                        ' The count of affected rows is discarded, so an ID that matches no row
                        ' finishes without error and changes nothing.
                        cmdUpdate.ExecuteNonQuery()
                    End Using

                    ' An early close; End Using would close the connection anyway.
                    cnData.Close()
                End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown unchanged.
                Throw
			Catch ex As Exception
                ' Other failures are wrapped with the Update prefix and the original as
                ' InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="aspParams">SqlParameter[] array containing fields to update. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }
		''' </param>
        Friend Shared Sub Update(lngDepreciationClassMethodID As Long, ParamArray aspParams As SqlParameter())

			' Collects one "[column] = @parameter" fragment per supplied parameter, forming the
			' SET list.
			Dim strFields As List(Of String) = New List(Of String)
            
			' The name check below sits inside this Try, so its ApplicationException is caught by
			' the general Catch and rethrown inside a second ApplicationException carrying the
			' Update prefix.
			Try
				' Parameters are processed in the order given, which becomes the order of the
				' assignments in the SET list.
				For Each p As SqlParameter In aspParams

                    ' A name without the leading @ is refused before any SQL is built or any
                    ' connection opened, because the name serves both as the column name and as
                    ' the placeholder.
                    If Not p.ParameterName.StartsWith("@") Then
                        ' The message quotes the offending name so the caller can find the bad
                        ' parameter.
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    
                    ' The column name is the parameter name with its leading @ characters removed;
                    ' for example @DepreciationClassMethodDescription gives
                    ' "[DepreciationClassMethodDescription] =
                    ' @DepreciationClassMethodDescription".
                    strFields.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
				Next

                ' Fragments are joined with ", ". With no parameters the SET list is empty, the
                ' server rejects the statement, and the error arrives wrapped by the Catch.
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET " & String.Join(", ", strFields.ToArray()) & " WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
                
				' The connection is opened only after the statement text is complete, so a bad
				' parameter name never costs a connection.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened explicitly; ExecuteNonQuery needs an open connection.
                    cnData.Open()

                    ' The command text already holds every placeholder that the parameters below
                    ' must fill.
                    Using cmdUpdate As New SqlCommand(strSQL, cnData)
						
                        ' The key parameter is added by the method and is not part of the SET
                        ' list, so the WHERE clause always targets lngDepreciationClassMethodID.
                        cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                        ' AddRange attaches the caller's SqlParameter objects themselves to this
                        ' command. A parameter object already held by another command's collection
                        ' is refused, so each call needs its own instances.
                        cmdUpdate.Parameters.AddRange(aspParams)

                        ' One statement updates every listed column at once; matching no row is
                        ' not an error.
                        cmdUpdate.ExecuteNonQuery()
                    End Using

                    ' Early close before the Using disposes the connection.
                    cnData.Close()
                End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are not wrapped.
                Throw
			Catch ex As Exception
                ' A name-check failure ends up here too, giving a doubly wrapped exception whose
                ' InnerException carries the name message.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		#End Region

		#Region " UPDATE connection supplied "

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
        Friend Shared Sub Update(scConnection As SqlConnection, lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)

			' One Try around building and running the command on the caller's connection.
			Try
            
                ' The same single-column update as the connection-managed form, run on the
                ' caller's open connection.
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET [DepreciationClassMethodDescription] = @DepreciationClassMethodDescription WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
                
                ' No transaction is attached; with a local transaction pending on scConnection,
                ' the overload taking stTransaction is the one to use.
                Using cmdUpdate As New SqlCommand(strSQL, scConnection)
					
                    ' The key is bound as BigInt.
                    cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The new description, bound as NVarChar.
                    cmdUpdate.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                    ' Zero matched rows pass silently, since the count is not checked.
                    cmdUpdate.ExecuteNonQuery()
                End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
			Catch ex As Exception
                ' The caller's connection stays open after the error.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="aspParams">SqlParameter[] array containing fields to update. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }
		''' </param>
        Friend Shared Sub Update(scConnection As SqlConnection, lngDepreciationClassMethodID As Long, ParamArray aspParams As SqlParameter())

			' Holds the SET fragments built from the caller's parameter names.
			Dim strFields As List(Of String) = New List(Of String)

			' Covers both the name check and the execution, so either failure is reported with the
			' Update prefix.
			Try
				' Each parameter contributes exactly one assignment.
				For Each p As SqlParameter In aspParams
                    ' The leading @ is required because the name becomes both the column and the
                    ' placeholder.
                    If Not p.ParameterName.StartsWith("@") Then
                        ' Thrown before the caller's connection is used at all.
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' For two parameters @A and @B the fragments are "[A] = @A" and "[B] = @B".
                    strFields.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
				Next

                ' Continuing that example, the statement reads "UPDATE [eaDepreciationClassMethod]
                ' SET [A] = @A, [B] = @B WHERE [DepreciationClassMethodID] =
                ' @DepreciationClassMethodID".
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET " & String.Join(", ", strFields.ToArray()) & " WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
                
				' Runs on the caller's connection without a transaction.
				Using cmdUpdate As New SqlCommand(strSQL, scConnection)					

					' The key placeholder is filled from lngDepreciationClassMethodID, not from
					' aspParams.
					cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The caller's parameter objects become part of this command's collection.
                    cmdUpdate.Parameters.AddRange(aspParams)

					' A single execution; the number of changed rows is not reported back.
					cmdUpdate.ExecuteNonQuery()
				End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown as is.
                Throw
			Catch ex As Exception
                ' The connection is left to the caller, open.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		#End Region

		#Region " UPDATE connection and transaction supplied "

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="strDepreciationClassMethodDescription">A value for the [DepreciationClassMethodDescription] column.</param>
        Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long, strDepreciationClassMethodDescription As String)

			' One Try around the enlisted update.
			Try
            
                ' Description-only update keyed on the ID, as in the other two forms.
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET [DepreciationClassMethodDescription] = @DepreciationClassMethodDescription WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
                
				' Enlisted in stTransaction, so the change is visible to other sessions only after
				' the caller commits.
				Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)

                    ' The key, bound as BigInt.
                    cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The new description, bound as NVarChar.
                    cmdUpdate.Parameters.Add("@DepreciationClassMethodDescription", SqlDbType.NVarChar).Value = strDepreciationClassMethodDescription

                    ' If this fails, the transaction is left for the caller to roll back.
                    cmdUpdate.ExecuteNonQuery()
				End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
			Catch ex As Exception
                ' Wrapping does not end the transaction.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		''' <summary>
		''' Updates a record in the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the updated record.</param>
		''' <param name="aspParams">SqlParameter[] array containing fields to update. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }
		''' </param>
        Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long, ParamArray aspParams As SqlParameter())

			' SET fragments from the caller's parameter names, as in the other field-list updates.
			Dim strFields As List(Of String) = New List(Of String)

			' The Try also catches the name check's own exception, so that error is wrapped a
			' second time.
			Try
				' One assignment per parameter, in the order given.
				For Each p As SqlParameter In aspParams
                    ' A missing @ stops the method before the transaction is touched.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The column is the name with leading @ removed; the placeholder keeps the
                    ' full name.
                    strFields.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
				Next

                ' An empty parameter list yields an empty SET list, which the server rejects
                ' inside the caller's transaction.
                Dim strSQL As String = "UPDATE [eaDepreciationClassMethod] SET " & String.Join(", ", strFields.ToArray()) & " WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"

				' Enlisted in stTransaction, so the change commits or rolls back with the caller's
				' other work.
				Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)

					' The key placeholder is always bound here, separately from the SET values.
					cmdUpdate.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
                    ' The caller's parameter objects are attached to this command, so they cannot
                    ' be reused in another command's collection at the same time.
                    cmdUpdate.Parameters.AddRange(aspParams)

					' Row count ignored; success is the absence of an exception.
					cmdUpdate.ExecuteNonQuery()
				End Using

			Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are not wrapped.
                Throw
			Catch ex As Exception
                ' The transaction stays open for the caller to end.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Update: Error updating record in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
			End Try

		End Sub

		#End Region

		#End Region

		#Region " GetDataRow Methods "

		''' <summary>
		''' Retrieves a DataRow from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow() As DataRow
			' Starts as Nothing, which is what callers get back when the table holds no rows.
			Dim dr As DataRow = Nothing
            
			' One Try covers connecting, querying and picking the row.
			Try

				' No WHERE and no ORDER BY: every row is read, and the row counted as first is
				' simply the first one the server returns.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
				' Own connection, built from the shared connection string and disposed at End
				' Using.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened here, so Fill finds it open and does not open or close it itself.
                    cnData.Open()

                    ' The command holds no parameters, since the query has no placeholders.
                    Using cmdQuery As New SqlCommand(strSQL, cnData)
						
                        ' The adapter runs the command it wraps.
                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' The table is named after the database table.
                            Using dt = New DataTable("eaDepreciationClassMethod")
                                ' Fill loads every row the query returns, even though only one is
                                ' kept.
                                adData.Fill(dt)

                                ' An empty result leaves dr as Nothing instead of throwing.
                                If dt.Rows.Count > 0 Then
                                    ' Only the first row is kept; any others are dropped.
                                    dr = dt.Rows(0)
                                End If
                            End Using

                        End Using
                    End Using

                    ' An early close; End Using would also close it.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown as is.
                Throw
            Catch ex As Exception
                ' Other failures are wrapped with the GetDataRow prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' Either the first row or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(ParamArray aspParams As SqlParameter()) As DataRow
			' Nothing is the result when no row matches the filter.
			Dim dr As DataRow = Nothing
            
			' The name check and the query share this Try, so a bad name is reported wrapped like
			' a query error.
			Try
                Dim strSQL As String
                ' Collects one equality test per parameter.
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; the WHERE clause is appended only when there are parameters.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' Each parameter becomes one condition, in the order given.
                For Each p As SqlParameter In aspParams
                    ' Names must start with @ because they double as column names and
                    ' placeholders.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Trim removes @ from both ends of the name to form the column; the
                    ' placeholder keeps the full name, so it matches the parameter added to the
                    ' command.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' With no parameters there is no WHERE clause, and the first row of the whole
                ' table is returned.
                If strFields.Count > 0 Then
                    ' Conditions are combined with AND, so a row must match every parameter;
                    ' @DepreciationClassMethodID and @DepreciationClassMethodDescription give
                    ' "WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID AND
                    ' [DepreciationClassMethodDescription] = @DepreciationClassMethodDescription".
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' The connection is opened only after the statement text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects fill the placeholders built from their
                        ' own names. A parameter whose Value is DBNull gives "= NULL", which
                        ' matches no row under the server's default NULL handling.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)
                            Using dt = New DataTable("eaDepreciationClassMethod")
                                ' All matching rows are loaded; only the first is kept below.
                                adData.Fill(dt)

                                ' No match leaves dr as Nothing.
                                If dt.Rows.Count > 0 Then
                                    ' With several matches and no ORDER BY, which row comes first
                                    ' is up to the server.
                                    dr = dt.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The wrapped message includes the name-check message when that was the cause.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first matching row or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.  String parameters will use LIKE to filter, all other parameter types use =.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRowLike(ParamArray aspParams As SqlParameter()) As DataRow
			' Nothing is returned when nothing matches.
			Dim dr As DataRow = Nothing
            
			' One Try around filter building and querying.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions are appended only when parameters are given.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' Each parameter produces one condition, either LIKE or =.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required, as in the equality filters.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The operator is chosen by the runtime type of Value: a String becomes LIKE,
                    ' and anything else, including Nothing and DBNull, becomes =.
                    If TypeOf (p.Value) Is String Then
                        ' No wildcards are added, so the caller supplies any % or _; a value "ab%"
                        ' matches descriptions starting with "ab", while "ab" alone matches only
                        ' "ab", subject to the column's collation.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Non-string values such as a Long key are compared with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                If strFields.Count > 0 Then
                    ' Mixed conditions are joined with AND; for example a String description and a
                    ' Long ID give one LIKE test and one = test.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened only after the text is complete.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameters, with their values as given, fill the
                        ' placeholders.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)
                            Using dt = New DataTable("eaDepreciationClassMethod")
                                ' Every matching row is loaded before the first is taken.
                                adData.Fill(dt)

                                ' An empty result returns Nothing.
                                If dt.Rows.Count > 0 Then
                                    dr = dt.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The wrapped message carries the GetDataRow prefix, the same as the equality
                ' overloads.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first row matching all conditions, or Nothing.
            Return dr
        End Function
        
		''' <summary>
		''' Retrieves a DataRow from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(lngDepreciationClassMethodID As Long) As DataRow
			' Nothing when the key matches no row.
			Dim dr As DataRow = Nothing
            
			' One Try around the whole keyed read.
			Try
				' Filters on the key, so the result normally holds at most one row; the first row
				' is taken in any case.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
				' Own connection for this call.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened before the adapter runs, so Fill leaves it open.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' AddWithValue infers BigInt from the Long argument, the same SQL type the
                        ' Insert and Update methods set explicitly.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            Using dt = New DataTable("eaDepreciationClassMethod")
                                ' Fills a fresh table each call; nothing is cached.
                                adData.Fill(dt)

                                ' An ID that matches nothing gives Nothing, so callers must check
                                ' before reading columns.
                                If dt.Rows.Count > 0 Then
                                    dr = dt.Rows(0)
                                End If
                            End Using

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown as is.
                Throw
            Catch ex As Exception
                ' Connection or query errors are wrapped with the GetDataRow prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row or Nothing.
            Return dr
        End Function

		#End Region

		#Region " GetDataTable Methods "

		''' <summary>
		''' Retrieves a DataTable from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable() As DataTable
			' Declared without a value; it is assigned inside the Try, and every path that fails
			' leaves by an exception, so the return never sees it unassigned.
			Dim dt As DataTable
            
			' One Try covers connecting and filling.
			Try
				' The whole table, in the order the server returns it.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
				' Own connection, disposed at End Using.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened here; Fill leaves an open connection open.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
						
                        ' The adapter wraps the parameterless command.
                        Using adData As New SqlDataAdapter(cmdQuery)
							
                            ' The table is named after the database table, so code that looks it
                            ' up by that name finds it.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' With no rows the returned table is empty but still carries the
                            ' columns read from the result schema.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close; End Using closes it too.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Other failures are wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' Always a table, possibly empty, on success.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.  
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")
        ''' </param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable
            ' Assigned inside the Try before it is returned.
            Dim dt As DataTable

            ' SafeOrderBy's exception is raised inside this Try as well.
            Try
                ' SafeOrderBy runs while the text is built, before any connection opens, so a bad
                ' clause fails without reaching the server. "DepreciationClassMethodDescription
                ' DESC" passes, while "LEN(DepreciationClassMethodDescription)" is refused.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' The connection is opened only after the ORDER BY text has been accepted.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened explicitly; Fill then leaves it open.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)

                        ' The adapter runs the sorted query.
                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call, named after the database table.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' Rows arrive in the requested order and keep it in the table.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected ORDER BY appears here as an ApplicationException whose InnerException
                ' is the ArgumentException from SafeOrderBy.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted table, empty if the table has no rows.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.  
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try before the return.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                ' Collects one equality test per parameter.
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query without a filter.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One condition per parameter, in the order given.
                For Each p As SqlParameter In aspParams
                    ' Names must carry the @ prefix.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Trim strips @ from both ends to form the column; the placeholder keeps the
                    ' full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means no WHERE clause, so the whole table is returned.
                If strFields.Count > 0 Then
                    ' Conditions are joined with AND; each parameter narrows the result further.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened only after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects are attached to this command and supply
                        ' the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table named after the database table.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' All matching rows are loaded; none is dropped, unlike the DataRow
                            ' overloads.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown as is.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' An empty table when nothing matches.
            Return dt
        End Function

        ''' <summary>
        ''' Filtered and sorted read on a connection of its own: it builds the same AND-joined
        ''' equality filter as the unsorted form, then appends an ORDER BY clause checked by
        ''' SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' Both the name check and the ORDER BY check fail inside this Try and are wrapped.
            Try
                Dim strSQL As String
                ' Collects the equality conditions.
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY are appended in turn.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One condition per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the name without @, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' The WHERE clause is skipped when there are no parameters, leaving only the sort.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' ORDER BY is appended after the optional WHERE clause, which is the order SQL
                ' requires. The clause must pass SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened only after the whole text, including the sort, has been built and
                ' checked.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameters fill the placeholders in the WHERE clause.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' Loaded in the requested order.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix, like the unsorted overloads.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted table, possibly empty.
            Return dt
        End Function
		
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableLike(ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try before the return.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions are appended if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' Each parameter gives a LIKE or an = condition.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Only a String Value switches to LIKE; a Nothing Value falls to =.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the caller's pattern as given; "%" alone matches every
                        ' non-NULL description.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Non-string values keep an exact comparison.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND, so every condition must hold.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's values fill the placeholders, with any wildcards unchanged.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' All matching rows are loaded.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts are rethrown.
                Throw
            Catch ex As Exception
                ' The wrapped message uses the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' An empty table when nothing matches.
            Return dt
        End Function

        ''' <summary>
        ''' Combines the LIKE-for-strings filter with an ORDER BY clause checked by SafeOrderBy, on
        ''' a connection it opens itself.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' The name check and the ORDER BY check both fail inside this Try.
            Try
                Dim strSQL As String
                ' Collects the LIKE or = conditions.
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One condition per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The pattern is used exactly as the caller wrote it.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when there are no parameters.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' The sort goes after the WHERE clause; a blank clause becomes the constant sort.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened once the text has passed every check.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects supply the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' Rows arrive in the requested order.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted matches, possibly none.
            Return dt
        End Function
        
		''' <summary>
		''' Retrieves a DataTable from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(lngDepreciationClassMethodID As Long) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable
            
			' One Try around the keyed read.
			Try
				' The key filter normally yields at most one row.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
				' Own connection for this call.
				Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened before Fill.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' BigInt is inferred from the Long argument.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' An unknown ID gives an empty table, not Nothing.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row inside a table, or an empty table.
            Return dt
        End Function
        
        ''' <summary>
        ''' Sorting applies only to the rows with this ID. The clause is still checked by
        ''' SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, lngDepreciationClassMethodID As Long) As DataTable
            ' Assigned inside the Try.
            Dim dt As DataTable

            Try
                ' ORDER BY follows the WHERE on the key; a blank strOrderBy becomes the constant
                ' sort supplied by SafeOrderBy.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened only after the sort clause has been accepted.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' BigInt inferred from the Long key.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A fresh table per call.
                            dt = New DataTable("eaDepreciationClassMethod")
                            ' Loads the keyed rows in the requested order.
                            adData.Fill(dt)

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected sort clause is the InnerException of this error.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed rows, possibly none.
            Return dt
        End Function

		#End Region

		#Region " GetDataSet Methods "

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet() As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' One Try around connecting and filling.
            Try
                ' The whole table with no filter or order.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Own connection for this call.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened, so Fill leaves it open.
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new empty DataSet per call.
                            ds = New DataSet()
                            ' Fill adds a table named eaDepreciationClassMethod to the DataSet, so
                            ' callers reach the rows through that name or through Tables(0).
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' A DataSet with one table, empty if the database table is empty.
            Return ds
        End Function
        
		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            Try
                ' The clause is checked by SafeOrderBy before any connection opens; for example
                ' "[DepreciationClassMethodID] desc" passes because bracketed names and a
                ' case-insensitive ASC or DESC are accepted.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened only after the clause is accepted.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' The named table inside keeps the sorted row order.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted DataSet.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' The name check and the query share this Try.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; a WHERE clause follows when parameters are given.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects supply the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' Matching rows land in the table named eaDepreciationClassMethod.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' A DataSet whose table may be empty.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the filtered, sorted read on a connection of its own: an equality filter
        ''' joined with AND, then an ORDER BY clause checked by SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both checks run inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow in that order.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One condition per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column and placeholder built from the same name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' An invalid strOrderBy fails here or on the server, even when the filter is empty.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened after the whole text has been built and checked.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameters fill the WHERE placeholders.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' The named table keeps the requested order.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted DataSet.
            Return ds
        End Function
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetLike(ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' The name check and the query share this Try.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' Each parameter gives a LIKE or an = test.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE; every other Value, including Nothing, selects
                    ' =.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged, so "a_c" matches any
                        ' three-character value starting with a and ending with c.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Exact comparison for non-string values.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameters supply the values and patterns.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' Matches go into the table named eaDepreciationClassMethod.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' A DataSet whose table may be empty.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the LIKE-filtered, sorted read on a connection of its own.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both the name check and the ORDER BY check fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = condition per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The runtime type of Value picks the operator.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the caller's pattern as given.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' = for everything else.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Appended after the filter, checked by SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened after every check has passed.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects supply the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' The named table keeps the requested order.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The matching rows, sorted.
            Return ds
        End Function
        
		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(lngDepreciationClassMethodID As Long) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' One Try around the keyed read.
			Try
				' The key filter normally yields at most one row.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Own connection for this call.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' BigInt inferred from the Long key.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' An unknown ID leaves the named table empty rather than missing,
                            ' because Fill still creates it from the result schema.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
        ''' <summary>
        ''' Key-filtered DataSet read with an ORDER BY clause checked by SafeOrderBy; the table
        ''' inside is empty when the ID is unknown.
        ''' </summary>
        Friend Shared Function GetDataSetSort(strOrderBy As String, lngDepreciationClassMethodID As Long) As DataSet
            Dim ds As DataSet

            ' The sort check runs inside this Try.
            Try
                ' The sort follows the WHERE on the key.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID ORDER BY " & SafeOrderBy(strOrderBy)

                ' Opened after the clause is accepted.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' BigInt inferred from the Long key.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' The keyed rows, in the requested order.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted DataSet.
            Return ds
        End Function

		' GetRecord Methods mimic the behavior of GetDataSet in previous versions of the Data Layer Wizard

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(lngDepreciationClassMethodID As Long) As DataSet

            ' Assigned inside the Try.
            Dim ds As DataSet

            ' One Try around the keyed read.
            Try

                ' The same query and result shape as GetDataSet with an ID; only the GetRecord
                ' error prefix differs.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Own connection for this call.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' BigInt inferred from the Long key.
                        cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' The table inside is empty when the ID is unknown.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; a WHERE clause follows if parameters are given.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameter objects supply the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' Matches go into the table named eaDepreciationClassMethod.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result GetDataSet would give for these parameters.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.  String parameters will use LIKE to filter, all other parameter types use =.
        ''' </summary>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecordLike(ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' The name check and the query share this Try.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The pattern is used as given, with no wildcards added.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Opened after the text is complete.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    cnData.Open()

                    Using cmdQuery As New SqlCommand(strSQL, cnData)
                        ' The caller's parameters supply the values.
                        cmdQuery.Parameters.AddRange(aspParams)

                        Using adData As New SqlDataAdapter(cmdQuery)

                            ' A new DataSet per call.
                            ds = New DataSet()
                            ' Matches go into the named table.
                            adData.Fill(ds, "eaDepreciationClassMethod")

                        End Using
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result as GetDataSetLike for these parameters.
            Return ds
        End Function

		#End Region

		#Region " GetDataRow Methods "

		''' <summary>
		''' Retrieves a DataRow from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow
            
			' Nothing when the table has no rows.
			Dim dr As DataRow = Nothing

			' One Try around the read on the caller's connection.
			Try
				' Every row, in the server's order.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Bound to scConnection with no transaction; a pending local transaction on it
                ' would make the command refuse to run.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' If scConnection is open, Fill leaves it open; if it is closed, Fill opens it
                    ' for the read and closes it again.
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' All rows are loaded though only one is kept.
                            adData.Fill(dt)

                            ' Empty table, Nothing returned.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The caller's connection is left in the state it was in.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first row or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow

            ' Nothing when no row matches.
            Dim dr As DataRow = Nothing

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the first row of the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Runs on the caller's connection without a transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects are attached to this command.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' Loads every match before the first is taken.
                            adData.Fill(dt)

                            ' No match gives Nothing.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix; the connection stays the caller's.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first match or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.  String parameters will use LIKE to filter, all other parameter types use =.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataRow

            ' Nothing when no row matches.
            Dim dr As DataRow = Nothing

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the caller's pattern unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Exact comparison otherwise.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the first row of the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Runs on the caller's connection without a transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' All matches are loaded.
                            adData.Fill(dt)

                            ' No match gives Nothing.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The message uses the GetDataRow prefix, as in the equality overloads.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first match or Nothing.
            Return dr
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataRow

            ' Nothing when the key is unknown.
            Dim dr As DataRow = Nothing

            ' One Try around the keyed read.
            Try
                ' Keyed on the ID, so normally one row at most.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)

                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' Fill leaves an open caller connection open.
                            adData.Fill(dt)

                            ' Unknown ID, Nothing returned.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row or Nothing.
            Return dr
        End Function

		#End Region

		#Region " GetDataTable Methods "

		''' <summary>
		''' Retrieves a DataTable from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable
            ' Assigned inside the Try.
            Dim dt As DataTable
            
			' One Try around the read.
			Try
				' Every row, unsorted.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Runs on the caller's connection without a transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Leaves scConnection in the same open or closed state it had before the
                        ' call.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The whole table, possibly empty.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")
        ''' </param>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
            ' Assigned inside the Try.
            Dim dt As DataTable

            ' The sort check runs inside this Try.
            Try
                ' SafeOrderBy rejects a bad clause before the caller's connection is used.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows are kept in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted table.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' All matches are loaded.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The matches, possibly none.
            Return dt
        End Function

        ''' <summary>
        ''' Filtered and sorted read on the caller's connection: an AND-joined equality filter, then
        ''' an ORDER BY clause checked by SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' Both the name check and the sort check fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column and placeholder built from the same name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' The sort goes after the filter.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters fill the WHERE placeholders.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows arrive in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted table.
            Return dt
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' All matches are loaded.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The matches, possibly none.
            Return dt
        End Function

        ''' <summary>
        ''' LIKE-filtered, sorted read on the caller's connection.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The runtime type of Value picks the operator.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the pattern as given.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' = for non-string values.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter, checked by SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows arrive in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted matches.
            Return dt
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable
            
			' One Try around the keyed read.
			Try
				' Keyed on the ID.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' An unknown ID gives an empty table.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row in a table, or an empty table.
            Return dt
        End Function
        
        ''' <summary>
        ''' Key-filtered read on the caller's connection with an ORDER BY clause checked by
        ''' SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataTable
            Dim dt As DataTable

            ' The sort check runs inside this Try.
            Try
                ' The sort follows the key filter.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' The keyed rows in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted keyed rows.
            Return dt
        End Function

		#End Region

		#Region " GetDataSet Methods "

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet
            
			' One Try around the read.
			Try
				' Every row, unsorted.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Runs on the caller's connection without a transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Fill adds the table named eaDepreciationClassMethod and leaves the
                        ' connection as it found it.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' A DataSet with one table.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")
        ''' </param>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            ' The sort check runs inside this Try.
            Try
                ' SafeOrderBy checks the clause before the caller's connection is used.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted DataSet.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet, possibly with an empty table.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the filtered, sorted read on the caller's connection.
        ''' </summary>
        Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column and placeholder built from the same name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters fill the WHERE placeholders.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted DataSet.
            Return ds
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet of matches.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the LIKE-filtered, sorted read on the caller's connection.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The runtime type of Value picks the operator.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the pattern as given.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' = for non-string values.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter, checked by SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted matches.
            Return ds
        End Function
        
		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet
            
			' One Try around the keyed read.
			Try
				' Keyed on the ID.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table is empty when the ID is unknown.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
        ''' <summary>
        ''' Orders the rows of a single ID.
        ''' </summary>
        Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            ' The sort check runs inside this Try.
            Try
                ' The sort follows the key filter; a blank clause becomes the constant sort.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID ORDER BY " & SafeOrderBy(strOrderBy)

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The keyed rows in the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted DataSet.
            Return ds
        End Function

		' GetRecord Methods mimic the behavior of GetDataSet in previous versions of the Data Layer Wizard

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(scConnection As SqlConnection, lngDepreciationClassMethodID As Long) As DataSet

            ' Assigned inside the Try.
            Dim ds As DataSet

            ' One Try around the keyed read.
            Try

                ' The same query as GetDataSet with a connection and an ID; only the GetRecord
                ' error prefix differs.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table is empty when the ID is unknown.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result GetDataSet gives for these arguments.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' The name check and the query share this Try.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Runs on the caller's connection.
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result GetDataSetLike gives for these arguments.
            Return ds
        End Function

		#End Region

		#Region " GetDataRow Methods "

		''' <summary>
		''' Retrieves a DataRow from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow
            
			' Nothing when the table has no rows.
			Dim dr As DataRow = Nothing

			' One Try around the enlisted read.
			Try
				' Every row, in the server's order.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Enlisted in stTransaction, so the read also sees rows this transaction has
                ' changed but not yet committed.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' All rows are loaded, though only one is kept.
                            adData.Fill(dt)

                            ' Empty table, Nothing returned.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix; the transaction is left open.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first row or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataRow

            ' Nothing when no row matches.
            Dim dr As DataRow = Nothing

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the first row of the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameter objects are attached to this command.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' All matches are loaded before the first is taken.
                            adData.Fill(dt)

                            ' No match gives Nothing.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first match or Nothing.
            Return dr
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.  String parameters will use LIKE to filter, all other parameter types use =.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataRow

            ' Nothing when no row matches.
            Dim dr As DataRow = Nothing

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the first row of the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' All matches are loaded.
                            adData.Fill(dt)

                            ' No match gives Nothing.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using
                        
                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix, as in the equality overloads.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The first match or Nothing.
            Return dr
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataRow.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long) As DataRow

            ' Nothing when the key is unknown.
            Dim dr As DataRow = Nothing

            ' One Try around the keyed read.
            Try
                ' Keyed on the ID.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Enlisted in the caller's transaction, so a row inserted earlier in the same
                ' transaction is found.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)

                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        Using dt = New DataTable("eaDepreciationClassMethod")
                            ' Loads the keyed rows.
                            adData.Fill(dt)

                            ' Unknown ID, Nothing returned.
                            If dt.Rows.Count > 0 Then
                                dr = dt.Rows(0)
                            End If
                        End Using

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataRow prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataRow: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row or Nothing.
            Return dr
        End Function

		#End Region

		#Region " GetDataTable Methods "

		''' <summary>
		''' Retrieves a DataTable from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
            ' Assigned inside the Try.
            Dim dt As DataTable
            
			' One Try around the enlisted read.
			Try
				' Every row, unsorted.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Includes the transaction's uncommitted changes.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The whole table, possibly empty.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")
        ''' </param>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
            ' Assigned inside the Try.
            Dim dt As DataTable

            ' The sort check runs inside this Try.
            Try
                ' SafeOrderBy checks the clause before the transaction is used.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows arrive in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted table.
            Return dt
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' All matches are loaded.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The matches, possibly none.
            Return dt
        End Function

        ''' <summary>
        ''' Filtered and sorted read inside the caller's transaction: an AND-joined equality filter,
        ''' then an ORDER BY clause checked by SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column and placeholder built from the same name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters fill the WHERE placeholders.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows arrive in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted table.
            Return dt
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' All matches are loaded.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The matches, possibly none.
            Return dt
        End Function

        ''' <summary>
        ''' LIKE-filtered, sorted read inside the caller's transaction.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataTable
            Dim dt As DataTable

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The runtime type of Value picks the operator.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the pattern as given.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' = for non-string values.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter, checked by SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' Rows arrive in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted matches.
            Return dt
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataTable.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long) As DataTable
			' Assigned inside the Try.
			Dim dt As DataTable
            
			' One Try around the keyed read.
			Try
				' Keyed on the ID.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' An unknown ID gives an empty table.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The keyed row in a table, or an empty table.
            Return dt
        End Function
        
        ''' <summary>
        ''' Key-filtered read inside the caller's transaction, with an ORDER BY clause checked by
        ''' SafeOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long) As DataTable
            Dim dt As DataTable

            ' The sort check runs inside this Try.
            Try
                ' The sort follows the key filter.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A fresh table per call.
                        dt = New DataTable("eaDepreciationClassMethod")
                        ' The keyed rows in the requested order.
                        adData.Fill(dt)

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataTable: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted keyed rows.
            Return dt
        End Function

		#End Region

		#Region " GetDataSet Methods "

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet
            
			' One Try around the enlisted read.
			Try
				' Every row, unsorted.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Fill adds the table named eaDepreciationClassMethod.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' A DataSet with one table.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")
        ''' </param>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            ' The sort check runs inside this Try.
            Try
                ' SafeOrderBy checks the clause before the transaction is used.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' A rejected clause appears as the InnerException.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted DataSet.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)
	
                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet, possibly with an empty table.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the filtered, sorted read inside the caller's transaction.
        ''' </summary>
        Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column and placeholder built from the same name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters fill the WHERE placeholders.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The filtered, sorted DataSet.
            Return ds
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet of matches.
            Return ds
        End Function

        ''' <summary>
        ''' DataSet form of the LIKE-filtered, sorted read inside the caller's transaction.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
            Dim ds As DataSet

            ' Both checks fail inside this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; WHERE and ORDER BY follow.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' The runtime type of Value picks the operator.
                    If TypeOf (p.Value) Is String Then
                        ' LIKE with the pattern as given.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' = for non-string values.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' Skipped when no parameters are given.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Sort after the filter, checked by SafeOrderBy.
                strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table keeps the requested order.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The sorted matches.
            Return ds
        End Function
        
		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long) As DataSet
            ' Assigned inside the Try.
            Dim ds As DataSet
            
			' One Try around the keyed read.
			Try
				' Keyed on the ID.
				Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table is empty when the ID is unknown.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetDataSet prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetDataSet: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
		' GetRecord Methods mimic the behavior of GetDataSet in previous versions of the Data Layer Wizard

		''' <summary>
		''' Retrieves a DataSet from the [eaDepreciationClassMethod] table.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to retrieve.</param>
		''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long) As DataSet

            ' Assigned inside the Try.
            Dim ds As DataSet

            ' One Try around the keyed read.
            Try

                ' The same query as the transactional GetDataSet with an ID; only the GetRecord
                ' error prefix differs.
                Dim strSQL As String = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' BigInt inferred from the Long key.
                    cmdQuery.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' The named table is empty when the ID is unknown.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The DataSet holding the keyed row, if any.
            Return ds
        End Function
        
        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet

            ' The name check and the query share this Try.
            Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One equality test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Column from the trimmed name, placeholder from the full name.
                    strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameter objects supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result the transactional GetDataSet gives for these arguments.
            Return ds
        End Function

        ''' <summary>
        ''' Retrieves a [eaDepreciationClassMethod] DataSet.
        ''' </summary>
        ''' <param name="scConnection">An open SqlConnection object.</param>
        ''' <param name="stTransaction">A valid SqlTransaction object.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataSet.</returns>
        Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter()) As DataSet
			' Assigned inside the Try.
			Dim ds As DataSet
            
			' The name check and the query share this Try.
			Try
                Dim strSQL As String
                Dim strFields As List(Of String) = New List(Of String)

                ' The base query; conditions follow if any.
                strSQL = "SELECT [DepreciationClassMethodID], [DepreciationClassMethodDescription] FROM [eaDepreciationClassMethod]"

                ' One LIKE or = test per parameter.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' A String Value selects LIKE.
                    If TypeOf (p.Value) Is String Then
                        ' The caller's pattern is used unchanged.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                    Else
                        ' Other types compare with =.
                        strFields.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                    End If
                Next

                ' No parameters means the whole table.
                If strFields.Count > 0 Then
                    ' Joined with AND.
                    strSQL &= " WHERE " & Join(strFields.ToArray(), " AND ")
                End If

                ' Enlisted in the caller's transaction.
                Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' The caller's parameters supply the values.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using adData As New SqlDataAdapter(cmdQuery)

                        ' A new DataSet per call.
                        ds = New DataSet()
                        ' Matches go into the named table.
                        adData.Fill(ds, "eaDepreciationClassMethod")

                    End Using
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the GetRecord prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.GetRecord: Error retrieving data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

            ' The same result the transactional GetDataSetLike gives for these arguments.
            Return ds
        End Function

		#End Region

		#Region " Delete Methods "

		''' <summary>
		''' Deletes a record from the [eaDepreciationClassMethod] table by its primary key.
		''' </summary>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to delete.</param>
		Friend Shared Sub Delete(lngDepreciationClassMethodID As Long)
			
			' One Try around connecting and deleting.
			Try
            
                ' Removes only the rows with this key. An unknown ID deletes nothing and raises no
                ' error, because the row count is not checked.
                Dim strSQL As String = "DELETE FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Own connection for this call, disposed at End Using.
                Using cnData As New SqlConnection(ApplicationVariables.gConnectionString)
                    ' Opened before the delete runs.
                    cnData.Open()

                    Using cmdDelete As New SqlCommand(strSQL, cnData)
                        ' BigInt inferred from the Long key.
                        cmdDelete.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                        ' Any server refusal, such as a constraint that blocks the delete, raises
                        ' an exception here that the Catch wraps.
                        cmdDelete.ExecuteNonQuery()
                    End Using

                    ' An early close before End Using.
                    cnData.Close()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Wrapped with the Delete prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Delete: Error deleting data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

        End Sub
        
		''' <summary>
		''' Deletes a record from the [eaDepreciationClassMethod] table by its primary key.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to delete.</param>
        Friend Shared Sub Delete(scConnection As SqlConnection, lngDepreciationClassMethodID As Long)

			' One Try around the delete on the caller's connection.
			Try
            
                ' The same keyed delete as the connection-managed form.
                Dim strSQL As String = "DELETE FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Runs on the caller's connection without a transaction, so the delete stands as
                ' soon as the statement completes.
                Using cmdDelete As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Long key.
                    cmdDelete.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    ' The row count is ignored; an unknown ID passes silently.
                    cmdDelete.ExecuteNonQuery()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The caller's connection stays open after the error.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Delete: Error deleting data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

        End Sub
        
		''' <summary>
		''' Deletes a record from the [eaDepreciationClassMethod] table by its primary key.
		''' </summary>
		''' <param name="scConnection">An open SqlConnection object.</param>
		''' <param name="stTransaction">A valid SqlTransaction object.</param>
		''' <param name="lngDepreciationClassMethodID">The unique ID of the record to delete.</param>
		Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepreciationClassMethodID As Long)

			' One Try around the enlisted delete.
			Try
            
                ' The same keyed delete, run inside the caller's transaction.
                Dim strSQL As String = "DELETE FROM [eaDepreciationClassMethod] WHERE [DepreciationClassMethodID] = @DepreciationClassMethodID"
				
                ' Enlisted in stTransaction, so the delete can still be undone by a rollback.
                Using cmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                    ' BigInt inferred from the Long key.
                    cmdDelete.Parameters.AddWithValue("@DepreciationClassMethodID", lngDepreciationClassMethodID)

                    ' The row count is ignored.
                    cmdDelete.ExecuteNonQuery()
                End Using

            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' The transaction is left open for the caller to end.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.Delete: Error deleting data from table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try

        End Sub

		#End Region

        #Region " Table Load Methods "
        ''' <summary>
        ''' Loads a DataRow from a DataTable.
        ''' </summary>
        ''' <param name="dtTable">The DataTable to filter.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataRow.</returns>
        Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, ParamArray aspParams As SqlParameter()) As DataRow

            ' Receives the rows DataTable.Select finds in memory; the database is not queried.
            Dim dr() As DataRow
            ' Collects one filter-expression condition per parameter.
            Dim strFields As List(Of String) = New List(Of String)

            ' Any conversion or expression error is wrapped by the Catch below.
            Try
                ' The SqlParameter objects serve only as name and value pairs here and are never
                ' sent to a server.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is still required, and Substring(1) removes exactly that one
                    ' character to form the column name.
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Strings are checked first, so a numeric string such as "5" is compared as
                    ' text: "DepreciationClassMethodID = '5'".
                    If TypeOf (p.Value) Is String Then
                        ' Single quotes inside the value are doubled so the DataTable expression
                        ' parser reads them as literal characters; the value "it's" becomes
                        ' 'it''s'.
                        strFields.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf (p.Value) Is Boolean Then
                        ' Concatenating a Boolean yields True or False, so the condition reads "X
                        ' = 'True'" and the expression engine converts it for the comparison.
                        strFields.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, Boolean) & "'")
                    ElseIf TypeOf (p.Value) Is Date Then
                        ' Formatted with the invariant culture inside # marks, which is the form
                        ' the expression parser reads, so the current culture's date format has no
                        ' effect.
                        strFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
                    ElseIf IsNumeric(p.Value) Then
                        ' The invariant number format keeps a dot as the decimal separator
                        ' whatever the current culture; a Long 5 gives "DepreciationClassMethodID
                        ' = 5".
                        strFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
                    Else
                        ' A Nothing value also ends here, and reading its type throws, which the
                        ' outer Catch wraps as well.
                        Throw New System.ApplicationException("Cannot select by data type '" & p.Value.GetType().ToString() & "' on field [" & p.ParameterName.Substring(1) & "]")
                    End If
                Next

                ' Conditions are joined with AND. With no parameters the expression is empty, and
                ' Select then returns all rows, so the first row of the table comes back.
                dr = dtTable.Select(String.Join(" AND ", strFields.ToArray()))
                ' No matching row gives Nothing.
                If (dr Is Nothing) OrElse (dr.Length = 0) Then
                    ' Assigning to the function name sets the return value; the function ends
                    ' after the Try.
                    LookupDataRowFromTable = Nothing
                Else
                    ' The first match in the table's order; further matches are ignored.
                    LookupDataRowFromTable = dr(0)
                End If
            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Filtering failures are wrapped with the LookupDataRowFromTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.LookupDataRowFromTable: Error filtering data in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Loads a DataTable from a DataTable.
        ''' </summary>
        ''' <param name="dtTable">The DataTable to filter.</param>
        ''' <param name="aspParams">SqlParameter[] array containing fields to filter by. Example: { New SqlParameter("@DepreciationClassMethodID", lngDepreciationClassMethodID) }</param>
        ''' <returns>A [eaDepreciationClassMethod] DataTable.</returns>
        Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, ParamArray aspParams As SqlParameter()) As DataTable

            ' Receives a copy holding only the matching rows.
            Dim dtDataTable As DataTable
            ' The rows Select finds in the source table.
            Dim dr() As DataRow
            Dim drRow As DataRow
            ' Filter conditions, built the same way as in LookupDataRowFromTable.
            Dim strFields As List(Of String) = New List(Of String)

            ' Any conversion or expression error is wrapped by the Catch below.
            Try
                ' Clone copies the columns and constraints but no rows, so the result has the
                ' source's shape and starts empty.
                dtDataTable = dtTable.Clone()

                ' Each parameter becomes one condition on the in-memory table.
                For Each p As SqlParameter In aspParams
                    ' The @ prefix is required and removed by Substring(1).
                    If Not p.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                    End If
                    ' Strings come first, compared as quoted text.
                    If TypeOf (p.Value) Is String Then
                        ' Embedded single quotes are doubled for the expression parser.
                        strFields.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf (p.Value) Is Boolean Then
                        ' Booleans are written as 'True' or 'False'.
                        strFields.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, Boolean) & "'")
                    ElseIf TypeOf (p.Value) Is Date Then
                        ' Dates use the invariant format inside # marks.
                        strFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
                    ElseIf IsNumeric(p.Value) Then
                        ' Numbers use the invariant format, so decimal separators do not depend on
                        ' culture.
                        strFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
                    Else
                        ' Unsupported types, including DBNull, stop the whole lookup with this
                        ' message.
                        Throw New System.ApplicationException("Cannot select by data type '" & p.Value.GetType().ToString() & "' on field [" & p.ParameterName.Substring(1) & "]")
                    End If
                Next

                ' With no parameters the expression is empty and Select returns every row, so the
                ' result is a full copy.
                dr = dtTable.Select(String.Join(" AND ", strFields.ToArray()))
                ' A guard before the copy loop; an empty array simply copies nothing.
                If Not dr Is Nothing Then
                    For Each drRow In dr
                        ' ImportRow copies each row's values and row state into the clone, leaving
                        ' the source table unchanged.
                        dtDataTable.ImportRow(drRow)
                    Next
				End If

                ' The copy is returned even when empty.
                LookupDataTableFromTable = dtDataTable
            Catch ex As System.Threading.ThreadAbortException
                ' Thread aborts pass through.
                Throw
            Catch ex As Exception
                ' Filtering failures are wrapped with the LookupDataTableFromTable prefix.
                Throw New System.ApplicationException("clseaDepreciationClassMethod.LookupDataTableFromTable: Error filtering data in table ""eaDepreciationClassMethod"": " & ex.Message, ex)
            End Try
        End Function
		#End Region

        #Region " Helper Methods "

        ''' <summary>
        ''' Checks that an Order By clause holds only column names, each optionally followed by ASC or DESC.
        ''' </summary>
        ''' <param name="strOrderBy">An Order By clause (excluding "ORDER BY")</param>
        ''' <returns>The unchanged clause.</returns>
        Private Shared Function SafeOrderBy(strOrderBy As String) As String
            ' A null, empty or blank clause comes back as a constant sort. Every caller appends it
            ' after "ORDER BY ", so the query keeps an expression there and the rows come back in no
            ' particular order.
            If String.IsNullOrWhiteSpace(strOrderBy) Then
                ' The constant sort keeps the statement valid when the caller has nothing to sort
                ' by.
                Return "(SELECT NULL)"
            End If

            ' Each comma-separated part is checked on its own; a trailing comma leaves an empty
            ' part, which fails the check, and so does a bracketed name holding a comma, because
            ' the split cuts it in two.
            For Each strPart As String In strOrderBy.Split(","c)
                ' A part must be a bracketed name with no closing bracket inside, or a name made
                ' of letters, digits and underscores that does not start with a digit, optionally
                ' followed by ASC or DESC in any case. "[DepreciationClassMethodID] desc" passes,
                ' while "1", "a.b" and "x ASC DESC" fail.
                If Not System.Text.RegularExpressions.Regex.IsMatch(strPart, "^\s*(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(\s+(ASC|DESC))?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    ' This ArgumentException is raised inside every caller's Try, so it reaches
                    ' the caller as the InnerException of an ApplicationException.
                    Throw New System.ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
                End If
            Next

            ' The accepted clause is returned unchanged, so column names are not checked against
            ' the table; an unknown column is rejected by the server when the query runs.
            Return strOrderBy
        End Function

        #End Region

#End Region

	End Class
