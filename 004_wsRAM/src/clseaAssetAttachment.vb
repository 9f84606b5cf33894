' Reads and writes rows of the eaAssetAttachment table on SQL Server through ADO.NET, and filters
' rows that are already loaded in memory. Most operations come in three parallel overload
' families. The first opens its own connection from ApplicationVariables.gConnectionString and
' disposes it before returning. The second runs on a connection the caller supplies. The third
' also enlists each command in the caller's SqlTransaction, so several calls can commit or roll
' back together. Filtered reads and partial updates turn each SqlParameter name into a bracketed
' column name, and sorted reads pass their ORDER BY text through ValidateOrderBy before
' concatenating it. Failures surface as an ApplicationException that wraps the original error,
' except thread aborts, which pass through unchanged.
#Region " Imports "

Imports System.Data.SqlClient

#End Region

''' <summary>
''' Declares no fields and only Shared members, so calls share no state beyond the database and
''' whatever connection or transaction a caller passes in. Each SELECT lists all four columns
''' AssetAttachmentID, AssetID, AssetAttachmentFileName and AttachmentTypeID, and the inserts and
''' full updates name them too. A schema change therefore means editing every SQL string as well as
''' the column list in ValidateOrderBy.
''' </summary>
Friend NotInheritable Class clseaAssetAttachment

#Region " Create Functions "

    ''' [UDT]
    ''' Inserts new record in table "eaAssetAttachment" and returns ID of new record.
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    ''' <returns>Value of key field [AssetAttachmentID].</returns>
    Friend Overloads Shared Function Insert(ByVal lngAssetID As Int64, _
                                            ByVal strAssetAttachmentFileName As String, _
                                            ByVal lngAttachmentTypeID As Int64) As Int64
        ' Inserts one row, lets the server assign its key, then reads that key back. Example:
        ' lngAssetID 42, file name "a.pdf" and type 3 add the row (new key, 42, "a.pdf", 3), and
        ' the generated key, say 1017, is returned. Use this overload when no connection or
        ' transaction is open, because the connection it opens lives only for this call.
        Try
            Dim strSQL As String

            ' [AssetAttachmentID] is left out of the column list so the identity column generates
            ' it. The explicit-key overloads below add it back.
            strSQL = "INSERT INTO [eaAssetAttachment] ([AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetID, @AssetAttachmentFileName, @AttachmentTypeID)"
            ' A fresh connection is opened for each call. The Using block disposes it even when a
            ' statement throws, so the error path leaves no connection open.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' Each value travels as a typed parameter (bigint, nvarchar, bigint) instead
                    ' of being spliced into the SQL text, so a file name containing quotes is
                    ' stored exactly as given.
                    cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                    cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    cmdQuery.ExecuteNonQuery()
                End Using
                ' @@Identity is scoped to the session, so this second command must run on the same
                ' open connection as the INSERT. On a new connection it would not see the key this
                ' insert produced.
                Using cmdQuery As New SqlCommand("SELECT @@Identity", scConnection)
                    ' ExecuteScalar hands back the identity as a Decimal, which CType converts to
                    ' Int64; for example 1017D becomes 1017L. If the session produced no identity,
                    ' the result is DBNull, the conversion throws, and the handler below wraps
                    ' that failure.
                    Insert = CType(cmdQuery.ExecuteScalar, Int64)
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched so they are not reported as data errors. This
            ' Catch must stay ahead of the general one, because Visual Basic runs the first Catch
            ' whose type matches.
            Throw
        Catch expError As Exception
            ' The original exception is kept as InnerException and its message is appended after
            ' the method prefix. Callers can therefore catch ApplicationException for any failure
            ' here and still reach the server's own error through InnerException.
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Inserts new record to table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Insert(ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Inserts a row whose AssetAttachmentID the caller chooses instead of a server-generated
        ' one. Nothing is returned because the caller already knows the key. Like the first
        ' overload, it opens and disposes its own connection.
        Try
            Dim strSQL As String

            ' An identity column rejects explicit values unless IDENTITY_INSERT is ON for that
            ' table in the current session. The switch-on, the insert and the switch-off therefore
            ' go in one batch on one command. SQL Server allows only one table per session to have
            ' the setting ON, which is why it is switched off again at the end of the same batch.
            strSQL = "SET IDENTITY_INSERT [eaAssetAttachment] ON; INSERT INTO [eaAssetAttachment] ([AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetAttachmentID, @AssetID, @AssetAttachmentFileName, @AttachmentTypeID); SET IDENTITY_INSERT [eaAssetAttachment] OFF"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The key is bound as bigint like the other IDs. Unlike the auto-key insert,
                    ' no @@Identity query follows.
                    cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                    cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                    cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    cmdQuery.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' Inserts new record in table "eaAssetAttachment" and returns ID of new record.
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    ''' <returns>Value of key field [AssetAttachmentID].</returns>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal lngAssetID As Int64, _
                                            ByVal strAssetAttachmentFileName As String, _
                                            ByVal lngAttachmentTypeID As Int64) As Int64
        ' Runs the same insert-then-read-key sequence as the first overload, but on the caller's
        ' connection. That connection must already be open because ExecuteNonQuery does not open
        ' it, and this method neither opens nor closes it. No transaction is set on the commands,
        ' and ADO.NET refuses such commands on a connection with a pending local transaction; use
        ' the SqlTransaction overload in that case.
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaAssetAttachment] ([AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetID, @AssetAttachmentFileName, @AttachmentTypeID)"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                ' The INSERT completes before the key is read, and no other command runs on this
                ' connection between the two.
                cmdQuery.ExecuteNonQuery()
            End Using
            ' Reusing the caller's connection keeps the lookup in the INSERT's session, so
            ' @@Identity returns the key this insert just generated.
            Using cmdQuery As New SqlCommand("SELECT @@Identity", scConnection)
                ' The value is converted as in the first overload: the server's Decimal becomes
                ' Int64, and DBNull causes a cast failure that is reported wrapped.
                Insert = CType(cmdQuery.ExecuteScalar, Int64)
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Inserts new record to table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Inserts a row with a caller-chosen key on the caller's open connection. Unlike the
        ' overload that opens its own connection, it sends no IDENTITY_INSERT statements. If the
        ' key column is an identity, the insert therefore succeeds only when IDENTITY_INSERT is
        ' already ON for eaAssetAttachment in this connection's session.
        Try
            Dim strSQL As String

            ' A single plain INSERT naming all four columns, in contrast to the three-statement
            ' batch used by the overload that takes no connection.
            strSQL = "INSERT INTO [eaAssetAttachment] ([AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetAttachmentID, @AssetID, @AssetAttachmentFileName, @AttachmentTypeID)"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' In a transaction, inserts new record in table "eaAssetAttachment" and returns ID of new record.
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    ''' <returns>Value of key field [AssetAttachmentID].</returns>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal lngAssetID As Int64, _
                                            ByVal strAssetAttachmentFileName As String, _
                                            ByVal lngAttachmentTypeID As Int64) As Int64
        ' Transactional counterpart of the auto-key insert. Both the INSERT and the key lookup are
        ' enlisted in stTransaction, which must have been started on scConnection. The row becomes
        ' permanent only when the caller commits; after a rollback, the returned key refers to no
        ' stored row.
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaAssetAttachment] ([AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetID, @AssetAttachmentFileName, @AttachmentTypeID)"
            ' The transaction must be passed to the command constructor, because on a connection
            ' with a pending local transaction ADO.NET rejects commands that do not carry it.
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                cmdQuery.ExecuteNonQuery()
            End Using
            ' The lookup joins the same transaction and session as the INSERT, so @@Identity sees
            ' the new key even though nothing is committed yet.
            Using cmdQuery As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CType(cmdQuery.ExecuteScalar, Int64)
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Inserts new record to table "eaAssetAttachment" in a transaction.
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Transactional insert with a caller-chosen key. As in the plain connection overload, no
        ' IDENTITY_INSERT switch is sent, so for an identity key column that setting must already
        ' be ON for this table in the session.
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaAssetAttachment] ([AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID]) VALUES (@AssetAttachmentID, @AssetID, @AssetAttachmentFileName, @AttachmentTypeID)"
            ' Enlisting the command in stTransaction ties this insert to the caller's commit or
            ' rollback.
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Insert: Error inserting record to table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

#End Region

#Region " Update Functions "

    ''' [UDT]
    ''' Updates existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Update(ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Overwrites all three non-key columns of the row with the matching AssetAttachmentID, on
        ' a connection of its own. Every field is replaced, so a caller that wants to change one
        ' field must pass the current values for the others or use the ParamArray overload.
        Try
            Dim strSQL As String

            ' The key appears only in WHERE, so this method cannot change it. If no row has that
            ' key, zero rows are affected and no error is raised. The row count from
            ' ExecuteNonQuery is discarded, so callers cannot tell from this method whether
            ' anything changed.
            strSQL = "UPDATE [eaAssetAttachment] SET [AssetID] = @AssetID, [AssetAttachmentFileName] = @AssetAttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                    cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                    cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    cmdQuery.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' Updates selected field(s) in existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for key field [AssetAttachmentID].</param>
    ''' <param name="aspParams">Array of SqlParameter pairs - field name and value to be updated. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Sub Update(ByVal lngAssetAttachmentID As Int64, _
                                       ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Updates only the columns named by the parameters, on a connection of its own. Each
        ' parameter name minus its '@' becomes the column: New SqlParameter("@AttachmentTypeID",
        ' 4) produces "[AttachmentTypeID] = @AttachmentTypeID". The same parameter objects are
        ' then bound to the command, so the names in the SQL text and the bound values match by
        ' construction.
        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            ' Builds one "[Column] = @Column" assignment per parameter, in the order given. Two
            ' parameters with the same name produce duplicate parameter declarations, which the
            ' server rejects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The '@' check runs inside Try, so a bad name reaches the caller as an
                ' ApplicationException nested inside the "Update" error.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example: @AssetID and @AttachmentTypeID give "UPDATE [eaAssetAttachment] SET
            ' [AssetID] = @AssetID, [AttachmentTypeID] = @AttachmentTypeID WHERE
            ' [AssetAttachmentID] = @AssetAttachmentID". With an empty array the SET list is
            ' empty, so the statement fails to parse and the call fails through the wrapped
            ' exception.
            strSQL = "UPDATE [eaAssetAttachment] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The key parameter is added first under the fixed name @AssetAttachmentID. A
                    ' caller parameter with that name would be a duplicate and fail, so this
                    ' method cannot change the key.
                    cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                    ' The caller's SqlParameter objects themselves are added to this command's
                    ' collection. Their names, types and values are used unchanged; when a
                    ' parameter is built from just a name and a value, its type is inferred from
                    ' that value.
                    cmdQuery.Parameters.AddRange(aspParams)
                    cmdQuery.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' Updates existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Full-record update on the caller's connection, which must already be open and stays open
        ' afterwards. No transaction is attached to the command.
        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaAssetAttachment] SET [AssetID] = @AssetID, [AssetAttachmentFileName] = @AssetAttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID WHERE [AssetAttachmentID] = @AssetAttachmentID"
            ' SqlCommand does not open the connection, so a closed scConnection makes
            ' ExecuteNonQuery throw, and that error is reported wrapped.
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' Updates selected field(s) in existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for key field [AssetAttachmentID].</param>
    ''' <param name="aspParams">Array of SqlParameter pairs - field name and value to be updated. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Partial update on the caller's open connection. The SET list is built from the parameter
        ' names exactly as in the self-connecting version, and an empty array fails the same way.
        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            strSQL = "UPDATE [eaAssetAttachment] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.AddRange(aspParams)
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' In a transaction, updates existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    ''' <param name="lngAssetID">Value for field [AssetID].</param>
    ''' <param name="strAssetAttachmentFileName">Value for field [AssetAttachmentFileName].</param>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal lngAssetID As Int64, _
                                       ByVal strAssetAttachmentFileName As String, _
                                       ByVal lngAttachmentTypeID As Int64)
        ' Full-record update enlisted in stTransaction, which must belong to scConnection. The new
        ' values become permanent only when the caller commits, and a rollback restores the
        ' previous ones.
        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaAssetAttachment] SET [AssetID] = @AssetID, [AssetAttachmentFileName] = @AssetAttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID WHERE [AssetAttachmentID] = @AssetAttachmentID"
            ' The transaction goes on the command because ADO.NET rejects untransacted commands on
            ' a connection that has a pending local transaction.
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdQuery.Parameters.Add("@AssetAttachmentFileName", SqlDbType.NVarChar).Value = strAssetAttachmentFileName
                cmdQuery.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' In a transaction, updates selected field(s) in existing record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for key field [AssetAttachmentID].</param>
    ''' <param name="aspParams">Array of SqlParameter pairs - field name and value to be updated. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction, _
                                       ByVal lngAssetAttachmentID As Int64, _
                                       ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Partial update enlisted in the caller's transaction. The SET list comes from the
        ' parameter names as in the other ParamArray updates, and a rollback undoes the change
        ' together with everything else in that transaction.
        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            strSQL = "UPDATE [eaAssetAttachment] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.Add("@AssetAttachmentID", SqlDbType.BigInt).Value = lngAssetAttachmentID
                cmdQuery.Parameters.AddRange(aspParams)
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Update: Error updating record in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

#End Region

#Region " Read Functions "

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataRow() As DataRow
        ' The result starts as Nothing, so an empty table returns Nothing rather than a row.
        ' Exceptions never reach the return, because they are rethrown wrapped.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            ' There is no WHERE clause, so Fill loads every row of the table before the first one
            ' is picked.
            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        Using dt As New DataTable("eaAssetAttachment")
                            daAdapter.Fill(dt)
                            ' Returns the first row of the filled table. Without an ORDER BY, SQL
                            ' Server does not guarantee which row comes first, so callers should
                            ' not rely on getting a particular one.
                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Reads the rows that match every given column = value pair and returns the first, or
        ' Nothing when none match. Example: New SqlParameter("@AssetID", 42L) yields "... WHERE
        ' [AssetID] = @AssetID".
        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            ' Each name is checked for a leading '@', then Trim removes '@' from both ends, and
            ' the rest becomes the bracketed column name.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' The conditions are joined with AND, so a row must satisfy every pair. With an empty
            ' array no WHERE is added, and the first row of the whole table comes back. Join here
            ' is the Visual Basic Strings.Join function.
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' The parameter objects supply the values for the @names written into the SQL
                    ' text. A DBNull.Value produces "column = NULL", which matches no row under
                    ' SQL Server's default ANSI_NULLS setting.
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        Using dt As New DataTable("eaAssetAttachment")
                            daAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Works like GetDataRow with filters, except that string values are compared with LIKE so
        ' the caller can pass wildcards. For example, "ABC%" matches any file name starting with
        ' ABC. Values that are not strings still use "=".
        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator is chosen from the runtime type of Value, not from the parameter's
                ' SqlDbType. A String gives LIKE; anything else, including a Long ID or DBNull,
                ' gives "=". A string without % or _ behaves like equality, apart from LIKE's own
                ' wildcard and bracket characters.
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        Using dt As New DataTable("eaAssetAttachment")
                            daAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataRow(ByVal lngAssetAttachmentID As Int64) As DataRow
        ' Reads the row whose AssetAttachmentID equals the argument, or returns Nothing if no such
        ' row exists.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers bigint from the Int64 argument, matching the explicitly
                    ' typed key parameters used elsewhere in this class.
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        Using dt As New DataTable("eaAssetAttachment")
                            daAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable() As DataTable
        ' Loads the entire table into a new DataTable named "eaAssetAttachment". An empty table
        ' gives a DataTable with no rows, not Nothing.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        ' The function's own return variable is created and then filled in place.
                        ' The caller owns the returned table, which this method does not dispose.
                        GetDataTable = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' Whole-table read sorted by caller-supplied text. Because strOrderBy is concatenated into
        ' the SQL, ValidateOrderBy checks it first. For example, "AssetID DESC,
        ' AssetAttachmentFileName" passes, while "AssetID DESC NULLS" fails for having three words
        ' in one item.
        Try
            ' The validation runs inside Try, so its ApplicationException arrives nested inside
            ' this method's own ApplicationException; InnerException holds the sort-specific
            ' message.
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            ' Only text that passed ValidateOrderBy reaches this concatenation, for example
            ' producing "... FROM [eaAssetAttachment] ORDER BY AssetID DESC".
            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTableSort = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Multi-row version of the filtered read. It returns all rows that satisfy every column =
        ' value pair, or the whole table when no parameters are given.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTable = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Filtered and sorted read. The sort text is validated before any SQL is built, so an
        ' invalid order fails before a connection is opened.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            ' ORDER BY is appended after the optional WHERE, because SQL requires the clauses in
            ' that order. Example: "... WHERE [AssetID] = @AssetID ORDER BY 3 DESC", where 3 means
            ' the third selected column, AssetAttachmentFileName.
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTableSort = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Multi-row LIKE search. String values become LIKE patterns and other values equality
        ' tests, all combined with AND; with no parameters the whole table is returned.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTableLike = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' LIKE search with sorting. The sort text is validated first, then the WHERE and ORDER BY
        ' clauses are assembled in that order.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTableLikeSort = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable(ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Returns the rows whose AssetAttachmentID equals the argument as a DataTable rather than
        ' a single DataRow. An unknown key gives an empty table.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTable = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Key lookup with a sort order. The ORDER BY text is validated, then appended after the
        ' fixed WHERE clause.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataTableSort = New DataTable("eaAssetAttachment")
                        daAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet() As DataSet
        ' Loads the whole table into a new DataSet.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSet = New DataSet
                        ' Fill creates a table named "eaAssetAttachment" inside the DataSet, so
                        ' callers can reach the rows through Tables("eaAssetAttachment") or
                        ' Tables(0).
                        daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        ' Whole-table DataSet read with a validated sort order. Invalid sort text stops the call
        ' before any SQL runs.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSetSort = New DataSet
                        daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered DataSet read. The WHERE clause is built from the parameter names exactly as in
        ' the filtered GetDataTable, and no parameters means the whole table.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSet = New DataSet
                        daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered and sorted DataSet read. Validation, WHERE and ORDER BY follow the same
        ' sequence as in GetDataTableSort with filters.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSetSort = New DataSet
                        daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet form of the LIKE search. String values are matched as patterns and other values
        ' by equality.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSetLike = New DataSet
                        daAdapter.Fill(GetDataSetLike, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet LIKE search with a validated sort order appended after the WHERE clause.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSetLikeSort = New DataSet
                        daAdapter.Fill(GetDataSetLikeSort, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet(ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Returns a DataSet whose "eaAssetAttachment" table holds the rows with the given
        ' AssetAttachmentID, or no rows for an unknown key.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSet = New DataSet
                        daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed DataSet read with a validated sort order appended after the fixed WHERE clause.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetDataSetSort = New DataSet
                        daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Function GetRecord(ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Runs the same keyed query as GetDataSet with an ID and returns a DataSet of the same
        ' shape; only the method name in the error message differs.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetRecord = New DataSet
                        daAdapter.Fill(GetRecord, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Gives the same result as GetDataSet with filters: equality on each named column,
        ' combined with AND, and the whole table when no parameters are given.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetRecord = New DataSet
                        daAdapter.Fill(GetRecord, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' LIKE variant of GetRecord. String values are used as patterns, other values as equality
        ' tests.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlDataAdapter(cmdQuery)
                        GetRecordLike = New DataSet
                        daAdapter.Fill(GetRecordLike, "eaAssetAttachment")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection) As DataRow
        ' Returns the first row of the table, using the caller's connection.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards. This
            ' and the other read overloads that take a connection therefore work whether or not it
            ' is open, whereas the insert, update and delete overloads need it open.
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        ' As in the self-connecting version, with no ORDER BY the row returned is
                        ' whichever the server sends first.
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Filtered single-row read on the caller's connection. The WHERE clause is built from the
        ' parameter names, and Nothing is returned when no row matches.
        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Single-row LIKE read on the caller's connection. String values become LIKE patterns, and
        ' only the first matching row is returned.
        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal lngAssetAttachmentID As Int64) As DataRow
        ' Keyed single-row read on the caller's connection. Nothing is returned for an unknown
        ' key.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection) As DataTable
        ' Loads the whole table through the caller's connection. Because Fill opens and closes a
        ' closed connection itself, the connection's state after the call is the same as before
        ' it.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection) As DataTable
        ' Whole-table read sorted by validated text, on the caller's connection. Here the
        ' connection follows the sort text, which keeps this signature distinct from the overload
        ' that takes a string plus filter parameters.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Filtered multi-row read on the caller's connection. With no parameters, the WHERE clause
        ' is omitted and every row is returned.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Filtered and sorted read on the caller's connection. The sort text is validated before
        ' the SQL is built.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Multi-row LIKE search on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableLike = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                          ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' LIKE search with a validated sort order on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableLikeSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                  ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Keyed multi-row read on the caller's connection, returning an empty DataTable for an
        ' unknown key.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Keyed read with a validated sort order on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection) As DataSet
        ' Whole-table DataSet read on the caller's connection. The rows land in a table named
        ' "eaAssetAttachment".
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As Data.SqlClient.SqlConnection) As DataSet
        ' Whole-table DataSet read with a validated sort order on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetSort = New DataSet
                    daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered DataSet read on the caller's connection, with AND-combined equality conditions.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered and sorted DataSet read on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetSort = New DataSet
                    daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet LIKE search on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetLike = New DataSet
                    daAdapter.Fill(GetDataSetLike, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                        ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet LIKE search with a validated sort order on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetLikeSort = New DataSet
                    daAdapter.Fill(GetDataSetLikeSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed DataSet read on the caller's connection.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed DataSet read with a validated sort order on the caller's connection.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetSort = New DataSet
                    daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Function GetRecord(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                     ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed read returning a DataSet on the caller's connection; same query as the keyed
        ' GetDataSet.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecord = New DataSet
                    daAdapter.Fill(GetRecord, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Shared Function GetRecord(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered GetRecord on the caller's connection. Each parameter name minus its '@' becomes
        ' a column compared with "=".
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecord = New DataSet
                    daAdapter.Fill(GetRecord, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                         ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' LIKE form of GetRecord on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecordLike = New DataSet
                    daAdapter.Fill(GetRecordLike, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' In a transaction, retrieves data from a single record in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction) As DataRow
        ' Returns the first row of the table, read inside the caller's transaction. Because the
        ' command runs in stTransaction, it sees rows this transaction has inserted or changed but
        ' not yet committed.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            ' The transaction is set on the command, and the adapter uses that command for its
            ' select, so the Fill runs inside stTransaction.
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Filtered single-row read inside the caller's transaction. Uncommitted changes made
        ' earlier in the same transaction are visible to it.
        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment" based on condition in WHERE clause with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Single-row LIKE read inside the caller's transaction.
        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRowLike = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a single record in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                ByVal lngAssetAttachmentID As Int64) As DataRow
        ' Keyed single-row read inside the caller's transaction. It can find a row inserted
        ' earlier in the same transaction before that row is committed.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    Using dt As New DataTable("eaAssetAttachment")
                        daAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then GetDataRow = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataRow: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                  ByVal stTransaction As Data.SqlClient.SqlTransaction) As DataTable
        ' Whole-table read inside the caller's transaction.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal stTransaction As Data.SqlClient.SqlTransaction) As DataTable
        ' Whole-table read with a validated sort order, inside the caller's transaction. A
        ' rejected sort order fails before any command is sent, so the transaction is left
        ' untouched.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                  ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Filtered multi-row read inside the caller's transaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Filtered and sorted multi-row read inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' Multi-row LIKE search inside the caller's transaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableLike = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                          ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                          ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' LIKE search with a validated sort order, inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableLikeSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                  ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                  ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Keyed multi-row read inside the caller's transaction.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTable = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                      ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                      ByVal lngAssetAttachmentID As Int64) As DataTable
        ' Keyed read with a validated sort order, inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataTableSort = New DataTable("eaAssetAttachment")
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataTable: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction) As DataSet
        ' Whole-table DataSet read inside the caller's transaction.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" with sorting order.
    ''' <param name="strOrderBy">Sorting order in ORDER BY clause, e.g. "AssetAttachmentID DESC, AssetID",</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal stTransaction As Data.SqlClient.SqlTransaction) As DataSet
        ' Whole-table DataSet read with a validated sort order, inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetSort = New DataSet
                    daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered DataSet read inside the caller's transaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered and sorted DataSet read inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetSort = New DataSet
                    daAdapter.Fill(GetDataSetSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                    ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet LIKE search inside the caller's transaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetLike = New DataSet
                    daAdapter.Fill(GetDataSetLike, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields, with sorting order.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                        ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                        ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' DataSet LIKE search with a validated sort order, inside the caller's transaction.
        Try
            ValidateOrderBy(strOrderBy)
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & strOrderBy
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSetLikeSort = New DataSet
                    daAdapter.Fill(GetDataSetLikeSort, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                                ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                                ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed DataSet read inside the caller's transaction.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetDataSet = New DataSet
                    daAdapter.Fill(GetDataSet, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetDataSet: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Function GetRecord(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                     ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                     ByVal lngAssetAttachmentID As Int64) As DataSet
        ' Keyed GetRecord inside the caller's transaction; same query and result shape as the
        ' keyed GetDataSet.
        Try
            Dim strSQL As String

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecord = New DataSet
                    daAdapter.Fill(GetRecord, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified filters.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    Friend Shared Function GetRecord(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                     ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' Filtered GetRecord inside the caller's transaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecord = New DataSet
                    daAdapter.Fill(GetRecord, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Retrieves data from a multiple records in table "eaAssetAttachment" using specified condition with field comparisons using "LIKE" instead of "=" for string fields.
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetAttachmentFileName", "ABC%")</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                         ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                                         ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' LIKE form of GetRecord inside the caller's transaction. String values are matched as
        ' patterns, other values by equality.
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim asFields As New List(Of String)

            strSQL = "SELECT [AssetAttachmentID], [AssetID], [AssetAttachmentFileName], [AttachmentTypeID] FROM [eaAssetAttachment]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    asFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If asFields.Count > 0 Then strSQL = strSQL & " WHERE " & Join(asFields.ToArray, " AND ")
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(cmdQuery)
                    GetRecordLike = New DataSet
                    daAdapter.Fill(GetRecordLike, "eaAssetAttachment")
                End Using
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.GetRecord: Error retrieving data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

#End Region

#Region " Delete Functions "

    ''' [UDT]
    ''' Deletes existing record from table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Sub Delete(ByVal lngAssetAttachmentID As Int64)
        ' Removes the row with the given key, on a connection of its own. An unknown key affects
        ' no rows and raises no error.
        Try
            Dim strSQL As String

            ' Only the key appears in WHERE, so at most the rows carrying that AssetAttachmentID
            ' are removed.
            strSQL = "DELETE FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdQuery As New SqlCommand(strSQL, scConnection)
                    cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                    cmdQuery.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Delete: Error deleting data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' Deletes existing record from table "eaAssetAttachment" using existing SQL Connection.
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Sub Delete(ByVal scConnection As Data.SqlClient.SqlConnection, _
                             ByVal lngAssetAttachmentID As Int64)
        ' Deletes on the caller's connection, which must already be open because ExecuteNonQuery
        ' does not open it. No transaction is attached, so the connection must not have a pending
        ' local transaction.
        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Delete: Error deleting data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

    ''' [UDT]
    ''' In a transaction, deletes existing record from table "eaAssetAttachment".
    ''' <param name="lngAssetAttachmentID">Value for field [AssetAttachmentID].</param>
    Friend Shared Sub Delete(ByVal scConnection As Data.SqlClient.SqlConnection, _
                             ByVal stTransaction As Data.SqlClient.SqlTransaction, _
                             ByVal lngAssetAttachmentID As Int64)
        ' Deletes inside stTransaction. The row is gone for good only when the caller commits, and
        ' a rollback restores it.
        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaAssetAttachment] WHERE [AssetAttachmentID] = @AssetAttachmentID"
            Using cmdQuery As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdQuery.Parameters.AddWithValue("@AssetAttachmentID", lngAssetAttachmentID)
                cmdQuery.ExecuteNonQuery()
            End Using
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.Delete: Error deleting data from table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Sub

#End Region

#Region " Special Functions "

    ''' [UDT]
    ''' Looks for a single matching record in a datatable.
    ''' <param name="dtTable">The datatable to look into.</param>
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    ''' <returns>Datarow corresponding to the matching record (position 0) or Nothing if no matching records exist.</returns>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
                                                  ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Filters rows already loaded in a DataTable, without touching the database, by turning
        ' the parameters into a DataTable.Select expression. The SqlParameters serve only as
        ' name/value pairs, and their SqlDbType is ignored. Example: @AssetID 42L and
        ' @AssetAttachmentFileName "a.pdf" give "AssetID = 42 AND AssetAttachmentFileName =
        ' 'a.pdf'". The first match or Nothing is returned.
        Dim lstWhereClauses As New List(Of String)
        Try
            ' The '@' is required and then dropped with Substring(1). The rest is used unbracketed
            ' as the column name in the filter expression.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then 'add quotes for text values
                    ' Text is wrapped in single quotes with embedded quotes doubled, so it's.pdf
                    ' becomes 'it''s.pdf' and stays one literal. Unlike the SQL LIKE overloads,
                    ' this comparison is exact.
                    lstWhereClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then 'quotes and "CStr" for Boolean values
                    ' Concatenating a Boolean in Visual Basic yields "True" or "False", so the
                    ' clause reads, for example, Column = 'True'.
                    lstWhereClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then 'format DateTime to string to prevent locale conflicts
                    ' Dates go between # marks and are formatted through the invariant culture, so
                    ' the filter text does not depend on the current thread's culture. The {0}
                    ' placeholder takes the value's general invariant form, with the month before
                    ' the day.
                    lstWhereClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers use the invariant culture, so the decimal separator is always a
                    ' point: 2.5 stays "2.5" even where the current culture writes "2,5". Strings
                    ' never reach IsNumeric because the String branch is tested first, so text
                    ' that looks numeric is still quoted.
                    lstWhereClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, such as a byte array or a Guid, stops the lookup with
                    ' an ApplicationException that names the type and the column.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' The clauses are combined with AND. With no parameters, the filter string is empty
            ' and Select returns every row, so the first row of the table comes back.
            Dim drResults As Data.DataRow() = dtTable.Select(String.Join(" AND ", lstWhereClauses.ToArray))
            ' No match returns Nothing. Otherwise the first row in the order Select returns them
            ' is used.
            If drResults Is Nothing OrElse drResults.Length = 0 Then Return Nothing
            Return drResults(0)
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.LookupDataRowFromTable: Error filtering data in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function

    ''' [UDT]
    ''' Looks for matching records in a datatable and returns a datatable containing copies of matching records.
    ''' <param name="dtTable">The datatable to look into.</param>
    ''' <param name="aspParams">Array of SqlParameter filters - field name and value. Example: New SqlClient.SqlParameter("@AssetID", lngAssetID)</param>
    ''' <returns>New datatable containing a copy of matching records or an empty datatable if no matching records were found. Never returns Nothing.</returns>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
                                                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim lstWhereClauses As New List(Of String)
        Try
            ' Clone copies the columns and constraints but no rows, so the result keeps dtTable's
            ' schema. It is created before the filter is built, so a search that matches nothing
            ' still returns an empty table rather than Nothing.
            LookupDataTableFromTable = dtTable.Clone()
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then 'add quotes for text values
                    lstWhereClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then 'quotes and "CStr" for Boolean values
                    lstWhereClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then 'format DateTime to string to prevent locale conflicts
                    lstWhereClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstWhereClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' The filter expression and per-type rules are the same as in LookupDataRowFromTable.
            ' An empty parameter list selects every row, which makes the result a full copy of
            ' dtTable.
            Dim drResults As Data.DataRow() = dtTable.Select(String.Join(" AND ", lstWhereClauses.ToArray))
            If Not drResults Is Nothing Then
                For Each drRow As DataRow In drResults
                    ' ImportRow copies each matching row's values and row state into the clone, so
                    ' later edits to the returned rows leave dtTable unchanged.
                    LookupDataTableFromTable.ImportRow(drRow)
                Next
            End If
        Catch expError As System.Threading.ThreadAbortException
            Throw
        Catch expError As Exception
            Throw New System.ApplicationException("clseaAssetAttachment.LookupDataTableFromTable: Error filtering data in table ""eaAssetAttachment"": " & expError.Message, expError)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Moves attachments from one asset to another by rewriting AssetID in every row that carries
    ''' the old value. For example, lngAssetID 7 and lngNewAssetID 12 turn every AssetID 7 into 12
    ''' and leave all other rows alone. There is no Try block, so a failure reaches the caller as
    ''' the raw exception rather than a wrapped ApplicationException. The connection must be open
    ''' and must have no pending local transaction.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(ByVal scConnection As Data.SqlClient.SqlConnection, _
                                    ByVal lngAssetID As Int64, _
                                    ByVal lngNewAssetID As Int64)
        ' Both IDs are bound as parameters. The old ID is used only in WHERE, so calling with two
        ' equal IDs leaves the data unchanged.
        Dim strUSQL As String = "UPDATE eaAssetAttachment SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"
        Using cmdQuery As New Data.SqlClient.SqlCommand(strUSQL, scConnection)
            cmdQuery.Parameters.AddWithValue("@AssetID", lngAssetID)
            cmdQuery.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            ' The number of rows moved is not returned, and zero matching rows is not an error.
            cmdQuery.ExecuteNonQuery()

        End Using
    End Sub

    ''' Checks that a sorting order consists only of columns of table "eaAssetAttachment" (or their positions), each optionally followed by ASC or DESC.
    Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)
        ' The allowed names are the four selected columns. Their count also bounds the positional
        ' form, so "1" through "4" are accepted and "5" is not. A column added to the SELECTs must
        ' be added here too, or sorting by it is refused.
        Dim astrColumns() As String = {"AssetAttachmentID", "AssetID", "AssetAttachmentFileName", "AttachmentTypeID"}
        ' Nothing and "" are rejected at once, so every Sort method needs a non-empty order.
        If String.IsNullOrEmpty(strOrderBy) Then Throw New ApplicationException("Sorting order is empty.")
        ' Each comma-separated item is checked on its own. An empty item, as in the trailing comma
        ' of "AssetID,", has no words after trimming and is rejected.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Items are split on spaces, tabs and line breaks with empty pieces removed, so
            ' "AssetID   DESC", or AssetID and DESC on separate lines, both yield two words.
            Dim astrParts() As String = strItem.Trim.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Only "column" or "column direction" is allowed. "AssetID DESC" passes, while
            ' "AssetID COLLATE X" fails for having three words.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sorting order: " & strOrderBy)
            Dim strColumn As String = astrParts(0)
            ' One pair of enclosing brackets is removed, so "[AssetID]" is checked as AssetID. The
            ' length test stops "[]" from becoming an empty name; it stays "[]" and fails the
            ' column check.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
            Dim intPosition As Integer
            ' The column must equal one of the names ignoring case, or be a whole number from 1 to
            ' 4 that picks a selected column by position. "assetid" and "2" pass; "0" and
            ' "AssetID2" fail.
            Dim blnColumnValid As Boolean = Array.Exists(astrColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase)) _
                                            OrElse (Integer.TryParse(strColumn, intPosition) AndAlso intPosition >= 1 AndAlso intPosition <= astrColumns.Length)
            If Not blnColumnValid Then Throw New ApplicationException("Invalid sorting order: " & strOrderBy)
            ' A second word must be ASC or DESC in any letter case. The error repeats the whole
            ' original text so the caller can see which sort order was refused.
            If astrParts.Length = 2 AndAlso Not (String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                Throw New ApplicationException("Invalid sorting order: " & strOrderBy)
            End If
        Next
    End Sub
#End Region

End Class
