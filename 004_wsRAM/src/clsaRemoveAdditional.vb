' Reads and writes rows of the aRemoveAdditional table through shared ADO.NET methods. Each method
' builds one SQL statement, binds its values as SqlParameter objects and runs it. Most operations
' come in three connection styles. One opens and closes its own SqlConnection from
' ApplicationVariables.gConnectionString. One runs on a connection the caller owns. One also
' enlists the caller's SqlTransaction, so that several calls commit or roll back together.
' Filtered selects turn each parameter name, minus its '@', into a column test joined with AND;
' the Like variants switch string values to LIKE, and the Sort variants append the caller's ORDER
' BY text. Results come back as the first DataRow, a DataTable, or a DataSet holding a table named
' aRemoveAdditional. The two Lookup methods filter a DataTable already in memory instead, and
' every failure except in UpdateTransactionID is rethrown as an ApplicationException that names
' the method.
Imports System.Data.SqlClient

''' <summary>Class that accesses table: aRemoveAdditional</summary>
Friend NotInheritable Class clsaRemoveAdditional

#Region " Insert "

    ''' <summary>Insert method. This methods performs insert in a new connection. A new SqlConnection object will be created using the global connection string to the XLerate database.</summary>
    ''' <returns>guidRemoveAdditionlID</returns>
    Friend Shared Function Insert( _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String) As Guid

        ' Everything inside Try is wrapped on failure, so a caller sees one of two outcomes: a
        ' successful insert with the returned key, or an ApplicationException whose InnerException
        ' holds the original SqlException or other error.
        Try
            Dim strInsertCmd As String


            ' The key column is written from a value chosen in this method rather than by the
            ' database. That is what lets the method hand the new key back without a second query.
            ' Each bracketed column name must stay paired with its parameter in the same position
            ' in the VALUES list.
            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' Assigning to the function name sets the return value here. Guid.NewGuid gives a
            ' random value, so no lookup of existing keys is done before inserting. If the insert
            ' fails further down, the exception replaces the return and the generated key is never
            ' seen by the caller.
            Insert = Guid.NewGuid
            ' The Using block disposes the connection even when ExecuteNonQuery throws, so a
            ' failed insert still releases it. The explicit Close further down runs only on the
            ' success path.
            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                ' ExecuteNonQuery needs an open connection and does not open one itself, unlike
                ' SqlDataAdapter.Fill, so Open must come before the command runs.
                cnnXLerate.Open()
                Using cmdInsert As New SqlCommand(strInsertCmd, cnnXLerate)

                    ' The type is given as UniqueIdentifier, so the Guid goes to the server as a
                    ' GUID value and is not inferred from the object.
                    cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = Insert
                    ' A Nullable Decimal without a value boxes to Nothing. SqlClient treats a
                    ' Nothing parameter value as not supplied and reports a missing parameter, so
                    ' the empty case is mapped to DBNull.Value, which writes SQL NULL.
                    If Not decTransactionID.HasValue Then
                        cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        ' A Nullable with a value boxes to its underlying Decimal, so a
                        ' TransactionID of 1042 is sent as the decimal 1042.
                        cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                    End If
                    ' Only Nothing maps to NULL. An empty string is stored as an empty nvarchar
                    ' value, so a caller who wants NULL in the job number must pass Nothing.
                    If strRemoveAdditionalJobNumber Is Nothing Then
                        cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                    End If
                    ' The welder number follows the same Nothing-to-NULL rule as the job number.
                    ' No Size is set on these NVarChar parameters, so SqlClient sizes each one
                    ' from the string it carries.
                    If strRemoveAdditionalWelderNumber Is Nothing Then
                        cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                    End If

                    ' The affected-row count is ignored. A single-row INSERT either adds its row
                    ' or throws, for example on a constraint the table enforces, and the Catch
                    ' below wraps that error.
                    cmdInsert.ExecuteNonQuery()
                End Using

                ' Closing here returns the connection to the pool before End Using disposes it. On
                ' the error path, Dispose alone closes it.
                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged before the general handler can wrap it,
            ' so an aborting thread is not reported as a data error.
            Throw
        Catch ex As Exception
            ' Every other failure becomes an ApplicationException that starts with the class and
            ' method name and keeps the original error as InnerException. A caller that catches
            ' SqlException directly will therefore not see it at the top level.
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Insert method. This methods performs insert in a new connection. A new SqlConnection object will be created using the global connection string to the XLerate database.</summary>
    Friend Shared Sub Insert( _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' This is the same insert as the first overload, except the caller supplies the key. A
        ' caller can then know the key before the row exists and use it elsewhere. Any error the
        ' server raises for that key surfaces wrapped in the ApplicationException below.
        Try
            Dim strInsertCmd As String


            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' A fresh connection is opened per call, so this insert commits on its own and cannot
            ' join a transaction held elsewhere. The overload that takes stTransaction covers that
            ' case.
            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdInsert As New SqlCommand(strInsertCmd, cnnXLerate)

                    ' The caller's Guid is bound unchanged; nothing here compares it with keys
                    ' already in the table.
                    cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                    If Not decTransactionID.HasValue Then
                        cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                    End If
                    If strRemoveAdditionalJobNumber Is Nothing Then
                        cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                    End If
                    If strRemoveAdditionalWelderNumber Is Nothing Then
                        cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                    End If

                    ' As in the first overload, the row count is discarded and only an exception
                    ' signals failure.
                    cmdInsert.ExecuteNonQuery()
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message text is identical for all six Insert overloads, so only the stack trace
            ' shows which one failed.
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Insert method. This methods performs inserts in the connection specified by the argument.</summary>
    ''' <returns>guidRemoveAdditionlID</returns>
    Friend Shared Function Insert( _
                    ByVal scConnection As SqlConnection, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String) As Guid

        ' This overload runs on a connection the caller created and owns. It neither opens nor
        ' closes scConnection, so the caller must open it first and close it afterwards.
        Try
            Dim strInsertCmd As String


            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' The key is generated before the command is built so that it can be bound below and
            ' also returned. The caller receives it only if ExecuteNonQuery succeeds.
            Insert = Guid.NewGuid
            ' No transaction is attached to this command. If the caller has begun a local
            ' SqlTransaction on scConnection, SqlClient refuses to run a command without it, so
            ' that case needs the stTransaction overload.
            Using cmdInsert As New SqlCommand(strInsertCmd, scConnection)

                cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = Insert
                If Not decTransactionID.HasValue Then
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' ExecuteNonQuery throws InvalidOperationException when scConnection is Nothing or
                ' not open, and that error also arrives wrapped in the ApplicationException below.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' After a failure, scConnection is left as it was, still owned and still to be closed
            ' by the caller.
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Insert method. This methods performs inserts in the connection specified by the argument.</summary>
    Friend Shared Sub Insert( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' This overload combines a caller-owned connection with a caller-chosen key. It suits
        ' callers that need the key up front and manage the connection lifetime themselves.
        Try
            Dim strInsertCmd As String


            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' End Using disposes only the command; scConnection keeps whatever state the caller
            ' gave it.
            Using cmdInsert As New SqlCommand(strInsertCmd, scConnection)

                cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                If Not decTransactionID.HasValue Then
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' The connection must already be open, because nothing in this overload opens it.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Insert method. This methods performs inserts in the connection and transaction specified by the arguments.</summary>
    ''' <returns>guidRemoveAdditionlID</returns>
    Friend Shared Function Insert( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String) As Guid

        ' This is the transactional insert that returns the new key. The row becomes permanent
        ' only when the caller commits stTransaction. A rollback removes it even though this
        ' method has already returned a key.
        Try
            Dim strInsertCmd As String


            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' Before commit, the returned key can be read back through the transaction overloads
            ' of GetDataRow or GetDataTable, which see the transaction's own uncommitted rows.
            Insert = Guid.NewGuid
            ' stTransaction must have been started on scConnection; SqlClient rejects a
            ' transaction from another connection when the command executes.
            Using cmdInsert As New SqlCommand(strInsertCmd, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = Insert
                If Not decTransactionID.HasValue Then
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' If this statement fails, the caller's transaction is not rolled back here; the
                ' caller decides between rollback and commit.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Insert method. This methods performs inserts in the connection and transaction specified by the arguments.</summary>
    Friend Shared Sub Insert( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' This is the transactional insert with a caller-supplied key, for callers that chose the
        ' key before the transaction began.
        Try
            Dim strInsertCmd As String


            strInsertCmd = "INSERT INTO [aRemoveAdditional] (" & _
                                "[RemoveAdditionlID], " & _
                                "[TransactionID], " & _
                                "[RemoveAdditionalJobNumber], " & _
                                "[RemoveAdditionalWelderNumber]" & _
                            ") VALUES (" & _
                                "@RemoveAdditionlID, " & _
                                "@TransactionID, " & _
                                "@RemoveAdditionalJobNumber, " & _
                                "@RemoveAdditionalWelderNumber" & _
                            ")"

            ' Both the connection and the transaction belong to the caller. This method does not
            ' open, commit or dispose either of them.
            Using cmdInsert As New SqlCommand(strInsertCmd, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                If Not decTransactionID.HasValue Then
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' The new row stays uncommitted until the caller commits stTransaction.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Insert: Error inserting record to table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Update "

    ''' <summary>Update method. This methods performs updates in a new connection created using the global connection string to the XLerate database.</summary>
    Friend Shared Sub Update( _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' Overwrites all three data columns of the row with the matching key, in a connection of
        ' its own. It is a full replace: any argument passed as Nothing sets that column to NULL
        ' instead of leaving it unchanged. The ParamArray overloads update only selected columns.
        Try
            Dim strUpdateCmd As String


            ' The WHERE tests the key alone. A key that matches no row changes nothing and raises
            ' no error.
            strUpdateCmd = "UPDATE [aRemoveAdditional] SET " & _
                              "[TransactionID] = @TransactionID, " & _
                              "[RemoveAdditionalJobNumber] = @RemoveAdditionalJobNumber, " & _
                              "[RemoveAdditionalWelderNumber] = @RemoveAdditionalWelderNumber " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' The connection is created from the global connection string and opened per call, so
            ' this update commits on its own.
            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdUpdate As New SqlCommand(strUpdateCmd, cnnXLerate)

                    cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                    ' The Nullable-to-DBNull mapping is the same as in Insert. Clearing
                    ' TransactionID therefore needs a Nullable without a value.
                    If Not decTransactionID.HasValue Then
                        cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                    End If
                    If strRemoveAdditionalJobNumber Is Nothing Then
                        cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                    End If
                    If strRemoveAdditionalWelderNumber Is Nothing Then
                        cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                    End If

                    ' The affected-row count of 0 or more is discarded, so a caller cannot tell a
                    ' missing key from a successful update through this method.
                    cmdUpdate.ExecuteNonQuery()
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message is the same for all six Update overloads.
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update method. This methods performs updates in a new connection created using the global connection string to the XLerate database.</summary>
    Friend Shared Sub Update( _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal ParamArray aspParams() As SqlParameter)

        ' This is a partial update: only the columns named by the SqlParameter objects are set,
        ' and unlisted columns keep their values. The full-replace overloads above write all three
        ' columns.
        Dim lstFields As New List(Of String)
        Dim strUpdateCmd As String
        Try
            ' Each parameter name, minus its leading '@', is used as the column name.
            ' '@TransactionID' with value 7 produces "[TransactionID] = @TransactionID". Names
            ' must match real columns, or the server rejects the statement.
            For Each spParameter As SqlParameter In aspParams
                ' This check throws inside the Try. Its message therefore comes out nested inside
                ' the method's own ApplicationException.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                Else
                    ' TrimStart removes only leading '@' characters, while the select methods
                    ' below use Trim, which strips a trailing '@' as well.
                    lstFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' With @TransactionID and @RemoveAdditionalJobNumber the command reads UPDATE
            ' [aRemoveAdditional] SET [TransactionID] = @TransactionID,
            ' [RemoveAdditionalJobNumber] = @RemoveAdditionalJobNumber WHERE [RemoveAdditionlID] =
            ' @RemoveAdditionlID. With no parameters the SET list is empty, and the server rejects
            ' the statement; that error surfaces wrapped.
            strUpdateCmd = String.Format("UPDATE [aRemoveAdditional] SET {0} WHERE [RemoveAdditionlID] = @RemoveAdditionlID", String.Join(", ", lstFields.ToArray))

            ' The new connection makes the partial update commit on its own, just like the
            ' full-replace overload that opens its own connection.
            Using cnnConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnConnection.Open()
                Using cmdUpdate As New SqlCommand(strUpdateCmd, cnnConnection)

                    ' The method adds the key parameter itself, so callers pass only the columns
                    ' they want to change.
                    cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                    ' AddRange adds the caller's own SqlParameter objects, not copies. A parameter
                    ' already held by another command's collection cannot be added again, so pass
                    ' new objects to each call. To write NULL, a value must be DBNull.Value.
                    cmdUpdate.Parameters.AddRange(aspParams)
                    ' Only columns named by the caller change; the affected-row count is discarded
                    ' as in the other overloads.
                    cmdUpdate.ExecuteNonQuery()
                End Using

                cnnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update method. This methods performs updates in the connection specified by the arguments.</summary>
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' This is the full-replace update on the caller's connection. The caller keeps ownership
        ' and must have opened scConnection.
        Try
            Dim strUpdateCmd As String


            strUpdateCmd = "UPDATE [aRemoveAdditional] SET " & _
                              "[TransactionID] = @TransactionID, " & _
                              "[RemoveAdditionalJobNumber] = @RemoveAdditionalJobNumber, " & _
                              "[RemoveAdditionalWelderNumber] = @RemoveAdditionalWelderNumber " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' Without stTransaction, this command cannot run while the caller has a local
            ' transaction pending on scConnection; the transactional overload handles that case.
            Using cmdUpdate As New SqlCommand(strUpdateCmd, scConnection)

                cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                If Not decTransactionID.HasValue Then
                    cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' A key that matches no row is not reported.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update method. This methods performs updates in the connection specified by the arguments.</summary>
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal ParamArray aspParams() As SqlParameter)

        ' Partial update of the listed columns on the caller's connection. The SET list is built
        ' from the parameter names in the same way as in the self-connecting ParamArray overload.
        Dim lstFields As New List(Of String)
        Dim strUpdateCmd As String
        Try
            ' A name without '@' aborts the whole update before any SQL runs, so no column is
            ' changed.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' The key placeholder in the WHERE clause is fixed, and the caller's parameters fill
            ' only the SET list.
            strUpdateCmd = String.Format("UPDATE [aRemoveAdditional] SET {0} WHERE [RemoveAdditionlID] = @RemoveAdditionlID", String.Join(", ", lstFields.ToArray))

            Using cmdUpdate As New SqlCommand(strUpdateCmd, scConnection)

                cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                ' ExecuteNonQuery needs scConnection open; this method does not open it.
                cmdUpdate.Parameters.AddRange(aspParams)
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' On failure the caller's connection is left open and usable.
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update method. This methods performs updates in the connection and transaction specified by the arguments.</summary>
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal decTransactionID As System.Nullable(Of Decimal), _
                    ByVal strRemoveAdditionalJobNumber As String, _
                    ByVal strRemoveAdditionalWelderNumber As String)

        ' Full-replace update enlisted in the caller's transaction, so it can be rolled back
        ' together with the caller's other statements.
        Try
            Dim strUpdateCmd As String


            strUpdateCmd = "UPDATE [aRemoveAdditional] SET " & _
                              "[TransactionID] = @TransactionID, " & _
                              "[RemoveAdditionalJobNumber] = @RemoveAdditionalJobNumber, " & _
                              "[RemoveAdditionalWelderNumber] = @RemoveAdditionalWelderNumber " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' The transaction must have been started on scConnection, otherwise the command fails
            ' at ExecuteNonQuery.
            Using cmdUpdate As New SqlCommand(strUpdateCmd, scConnection, stTransaction)

                cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                If Not decTransactionID.HasValue Then
                    cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@TransactionID", SqlDbType.Decimal).Value = decTransactionID
                End If
                If strRemoveAdditionalJobNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@RemoveAdditionalJobNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalJobNumber
                End If
                If strRemoveAdditionalWelderNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@RemoveAdditionalWelderNumber", SqlDbType.NVarChar).Value = strRemoveAdditionalWelderNumber
                End If

                ' A failure leaves stTransaction open; rolling it back is the caller's choice.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Update method. This methods performs updates in the connection and transaction specified by the arguments.</summary>
    ''' <param name="aspParams">aspParams</param>
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid, _
                    ByVal ParamArray aspParams() As SqlParameter)

        ' Partial update inside the caller's transaction. lstFields collects one "[column] =
        ' @name" item per parameter.
        Dim lstFields As New List(Of String)
        Dim strUpdateCmd As String
        Try
            ' The loop runs in parameter order, so the SET list lists the columns in the order the
            ' caller passed them.
            For Each spParameter As SqlParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' String.Join with ", " builds the SET list; a single parameter gives no comma at all.
            strUpdateCmd = String.Format("UPDATE [aRemoveAdditional] SET {0} WHERE [RemoveAdditionlID] = @RemoveAdditionlID", String.Join(", ", lstFields.ToArray))

            Using cmdUpdate As New SqlCommand(strUpdateCmd, scConnection, stTransaction)

                cmdUpdate.Parameters.Add("@RemoveAdditionlID", SqlDbType.UniqueIdentifier).Value = guidRemoveAdditionlID
                ' The same SqlParameter objects must not be passed to another call while this
                ' command's collection still holds them.
                cmdUpdate.Parameters.AddRange(aspParams)
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The update stays uncommitted until the caller commits stTransaction, even after this
            ' method returns normally.
            Throw New System.ApplicationException("clsaRemoveAdditional.Update: Error updating record in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Select "

    ''' <summary>Select method. This overload returns the first DataRow in a new DataTable of all records. The connection to the database will be created using the global connection string.</summary>
    Friend Shared Function GetDataRow() As DataRow

        ' Setting the result to Nothing first means an empty table returns Nothing, not a row, so
        ' callers must test the result for Nothing.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String

            ' The statement has no WHERE and no ORDER BY. Every row is loaded, and the row
            ' returned is simply the first the server sends; SQL does not promise that this row is
            ' the same between calls.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The adapter runs cmdSelect on the connection already opened above and leaves
                    ' it open, because Fill only closes connections that it opened itself.
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        Using dtTable As New DataTable("aRemoveAdditional")
                            ' All rows are loaded into memory just to take one, so this costs as
                            ' much as GetDataTable on the same table.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' The returned row belongs to dtTable, whose schema gives it the
                                ' four selected columns by name.
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Load failures, such as a wrong connection string or a missing table, arrive as
            ' ApplicationException with the GetDataRow prefix.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns the first DataRow in a new DataTable based on the arguments specified.</summary>
    ''' <param name="aspParams">aspParams</param>
    Friend Shared Function GetDataRow( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row that matches every parameter by equality. It returns Nothing when
        ' no row matches or the table is empty.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            ' Each parameter adds one condition, and the conditions are ANDed, so every extra
            ' parameter can only narrow the match.
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' Trim removes '@' from both ends before the name is bracketed as a column, so
                ' '@TransactionID' becomes [TransactionID] = @TransactionID. Under SQL's default
                ' null handling, a DBNull value compared with '=' matches no row, so this cannot
                ' find rows whose column is NULL.
                lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            ' With no parameters, no WHERE is added, and the method behaves like the parameterless
            ' GetDataRow.
            If lstFields.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which concatenates the array with "
                ' AND " between the items.
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The placeholders generated above and the parameters attached here both come
                    ' from the same ParameterName, which keeps them paired.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        Using dtTable As New DataTable("aRemoveAdditional")
                            ' Fill reads every matching row, but only the first one is returned
                            ' below.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A name without '@' surfaces as an ApplicationException nested inside this method's
            ' own ApplicationException.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns the first DataRow in a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataRowLike( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Works like GetDataRow with parameters, except that string values are matched with LIKE,
        ' so callers can pass patterns with the % or _ wildcards.
        GetDataRowLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The runtime type of Value decides the operator. A String switches to LIKE;
                ' anything else, including numbers and DBNull, stays an equality test.
                If TypeOf (spParameter.Value) Is String Then
                    ' @RemoveAdditionalJobNumber = "J1%" becomes [RemoveAdditionalJobNumber] LIKE
                    ' @RemoveAdditionalJobNumber and matches every job number starting with J1. A
                    ' string with no wildcard acts much like equality, and a literal % or _ in the
                    ' value is read as a wildcard.
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            ' No parameters means no WHERE, and the first row of the whole table is returned.
            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        Using dtTable As New DataTable("aRemoveAdditional")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' When the pattern matches several rows, only the first one the
                                ' server sends is returned.
                                GetDataRowLike = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataRow, not GetDataRowLike, so the message alone does
            ' not tell the two apart.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns the first DataRow in a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal guidRemoveAdditionlID As Guid) As DataRow

        ' Fetches the row with the given key, or Nothing when no row has it.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String


            ' The WHERE filters on the key only. If several rows shared the key, only the first
            ' one returned would reach the caller.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' AddWithValue infers UniqueIdentifier from the Guid, the same type that the
                    ' insert and update methods set explicitly.
                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        Using dtTable As New DataTable("aRemoveAdditional")
                            sdaAdapter.Fill(dtTable)
                            ' A missing key leaves the table empty, and the result stays Nothing.
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records.  The connection to the database will be created using the connection string global to the XLerate application.</summary>
    Friend Shared Function GetDataTable() As DataTable

        ' Returns every row in a new DataTable named aRemoveAdditional. An empty database table
        ' gives a DataTable with its columns but no rows, not Nothing.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            ' The four columns are listed explicitly, so the DataTable's columns appear in this
            ' order whatever the table's own column order is.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        ' The table is created before Fill, so the returned table carries the name
                        ' aRemoveAdditional.
                        GetDataTable = New DataTable("aRemoveAdditional")
                        ' Fill adds one typed column per selected field and one row per record.
                        ' Row order follows the server, because no ORDER BY is given.
                        sdaAdapter.Fill(GetDataTable)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' On failure the exception replaces the return value, so a caller never receives a
            ' partly filled table.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records.  The connection to the database will be created using the connection string global to the XLerate application.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String) As DataTable

        ' strOrderBy is appended verbatim after ORDER BY, so it must be a valid sort list for
        ' these columns, such as "[RemoveAdditionalJobNumber] DESC". An empty string leaves out the
        ' ORDER BY.
        GetDataTableSort = Nothing
        ' strOrderBy goes into the SQL text and is not bound as a parameter, so it can refer only
        ' to column names and sort directions, not values.
        Try
            Dim strSelectCmd As String


            ' With "[RemoveAdditionalWelderNumber]", the statement ends FROM [aRemoveAdditional]
            ' ORDER BY [RemoveAdditionalWelderNumber]. The space after the table name keeps the
            ' two clauses apart.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        ' Fill keeps the server's ordering, so the DataTable rows come in the
                        ' requested sort order.
                        GetDataTableSort = New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataTable even though this method is GetDataTableSort.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns all rows whose columns equal the given values, with the conditions ANDed; no
        ' parameters returns the whole table.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' @TransactionID = 12 and @RemoveAdditionalWelderNumber = "W7" produce WHERE
                ' [TransactionID] = @TransactionID AND [RemoveAdditionalWelderNumber] =
                ' @RemoveAdditionalWelderNumber.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            ' The test on lstFields keeps a bare WHERE out of the statement when the caller passes
            ' no parameters.
            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The SqlParameter objects keep their own types. A caller can set SqlDbType
                    ' explicitly; otherwise SqlClient infers the type from Value.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTable = New DataTable("aRemoveAdditional")
                        ' No match gives an empty table with its columns, not Nothing.
                        sdaAdapter.Fill(GetDataTable)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the same equality filter as GetDataTable with parameters, plus an optional ORDER
        ' BY taken verbatim from strOrderBy.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the WHERE, the order SQL requires. A blank or
            ' whitespace-only strOrderBy adds nothing, and Nothing also counts as blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The parameter objects are attached after the whole statement text is built;
                    ' only their names appear in that text.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTableSort = New DataTable("aRemoveAdditional")
                        ' The DataTable keeps the server's row order, so sorting in SQL saves a
                        ' DataView sort afterwards.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataTable.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTableLike( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns every row that matches all the parameters. String values are matched with LIKE
        ' and other values with equality.
        GetDataTableLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A String value always means LIKE, even for an exact lookup, so a job number
                ' containing % or _ is read as a pattern.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                ' Conditions of both kinds can be mixed in one WHERE, for example a LIKE on a job
                ' number ANDed with an equality on TransactionID.
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' Parameter values are sent as data, and only their names appear in the SQL
                    ' text.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTableLike = New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(GetDataTableLike)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataTable, not GetDataTableLike.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Combines the LIKE filter of GetDataTableLike with the verbatim ORDER BY of the Sort
        ' overloads.
        GetDataTableLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' As in the other Like methods, only String values switch to LIKE.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' strOrderBy "[TransactionID] DESC" with @RemoveAdditionalJobNumber = "J%" ends the
            ' statement with WHERE [RemoveAdditionalJobNumber] LIKE @RemoveAdditionalJobNumber
            ' ORDER BY [TransactionID] DESC.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTableLikeSort = New DataTable("aRemoveAdditional")
                        ' The returned table is ordered as requested, or in server order when
                        ' strOrderBy is blank.
                        sdaAdapter.Fill(GetDataTableLikeSort)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' Returns a DataTable with the row that has this key, or with no rows when the key is
        ' absent. Unlike GetDataRow by key, a successful call never returns Nothing.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The Guid is bound by AddWithValue, which infers the UniqueIdentifier type.
                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTable = New DataTable("aRemoveAdditional")
                        ' A missing key gives an empty table with its columns.
                        sdaAdapter.Fill(GetDataTable)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' This is a key lookup with an optional ORDER BY; the ordering matters only if several
        ' rows share the key.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String


            ' The space after @RemoveAdditionlID separates the key test from the ORDER BY when
            ' strOrderBy is not blank.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The key is bound as a parameter, while strOrderBy is part of the SQL text.
                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataTableSort = New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet of all of the records. The connection to the database will be created using the connection string global to the XLerate application.</summary>
    Friend Shared Function GetDataSet() As DataSet

        ' Returns every row inside a new DataSet, in a table named aRemoveAdditional, for callers
        ' that bind or merge DataSets rather than tables.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        ' The DataSet is created before Fill, so an error during loading leaves
                        ' the caller with the exception, not a half-filled DataSet.
                        GetDataSet = New DataSet
                        ' Fill with a table name creates that DataTable inside the DataSet, so
                        ' callers read it as Tables("aRemoveAdditional") or Tables(0).
                        sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet of all of the records. The connection to the database will be created using the connection string global to the XLerate application.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String) As DataSet

        ' Returns all rows in a DataSet, ordered by the caller's ORDER BY text when that text is
        ' not blank.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String


            ' Whitespace-only strOrderBy counts as blank, so the statement then ends right after
            ' the table name.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSetSort = New DataSet
                        ' The rows inside the DataSet's table keep the requested order.
                        sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns the equality filter's result as a DataSet. Each parameter becomes a [column] =
        ' @name condition, and all of them are ANDed.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' Trim drops '@' from both ends of the name before it is used as the bracketed
                ' column.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSet = New DataSet
                        ' The DataSet holds the table even when no rows match, so
                        ' Tables(0).Rows.Count is the way to detect an empty result.
                        sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter followed by the verbatim ORDER BY, left out when strOrderBy is empty.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' A whitespace-only strOrderBy is treated as absent, so passing " " returns rows in
            ' server order.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSetSort = New DataSet
                        ' The DataSet gets a single table, named aRemoveAdditional.
                        sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetDataSetLike( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns a DataSet of the rows that match all parameters, with string values compared by
        ' LIKE.
        GetDataSetLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A numeric TransactionID stays an equality test, because only String values
                ' trigger LIKE.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSetLike = New DataSet
                        ' Matching rows go into a table named aRemoveAdditional inside the new
                        ' DataSet.
                        sdaAdapter.Fill(GetDataSetLike, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataSet, not GetDataSetLike.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns a DataSet built from the LIKE filter, with the caller's verbatim ORDER BY
        ' appended when it is not blank.
        GetDataSetLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' ORDER BY follows the WHERE, so sorting applies to the filtered rows only.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSetLikeSort = New DataSet
                        ' An empty match still yields a DataSet holding a table with no rows.
                        sdaAdapter.Fill(GetDataSetLikeSort, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This returns a new DataSet of the record with the specified ID in a new connection from the global XLerate database connection string.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Returns a DataSet holding the row with this key, or an empty table when the key is
        ' absent.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The key is the only parameter, and AddWithValue types it as
                    ' UniqueIdentifier.
                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSet = New DataSet
                        ' The result is a DataSet even for a single row, so callers read it
                        ' through Tables(0).Rows(0) after checking the row count.
                        sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Key lookup returned as a DataSet, with an optional ORDER BY.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String


            ' The trailing space after @RemoveAdditionlID lets the ORDER BY text follow without
            ' running into the parameter name.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetDataSetSort = New DataSet
                        ' The DataSet table is named aRemoveAdditional, the same as in every other
                        ' DataSet overload.
                        sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetRecord( _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Runs the same query and returns the same result shape as GetDataSet by key; only the
        ' method name in a wrapped error differs, reading GetRecord.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    ' The Guid is bound, never placed in the SQL text.
                    cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetRecord = New DataSet
                        ' A missing key gives a DataSet with one empty table.
                        sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetRecord( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality-filtered DataSet, identical in SQL to GetDataSet with parameters; errors carry
        ' the GetRecord prefix.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' Each name becomes both the bracketed column and the placeholder, so the names
                ' must match real columns.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetRecord = New DataSet
                        ' No parameters means no WHERE, and the whole table is returned.
                        sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified.</summary>
    Friend Shared Function GetRecordLike( _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE-for-strings filter returned as a DataSet, matching GetDataSetLike in behaviour.
        GetRecordLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only String values use LIKE, and every other value type compares with '='.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdSelect As New SqlCommand(strSelectCmd, cnnXLerate)

                    cmdSelect.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                        GetRecordLike = New DataSet
                        ' The DataSet always holds one table, which may have no rows.
                        sdaAdapter.Fill(GetRecordLike, "aRemoveAdditional")

                    End Using
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetRecord, not GetRecordLike.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this DataTable will be returned 
    ''' if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection) As DataRow

        ' Caller-connection version of the parameterless GetDataRow: it returns the first row of
        ' the unfiltered table, or Nothing.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            ' No transaction is set, so this command cannot run on scConnection while the caller
            ' has a local transaction pending there.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        ' Fill opens scConnection itself if it is closed and closes it again
                        ' afterwards. This method therefore works with an open or a closed
                        ' connection and leaves it as it found it.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The first row is whatever the server sends first, because the
                            ' statement has no ORDER BY.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this DataTable will be returned 
    ''' if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching all parameters by equality, read over the caller's
        ' connection.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' The caller's parameter objects join this command's collection; pass new ones to
                ' each call.
                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Nothing is returned when no row matches.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this DataTable will be returned 
    ''' if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRowLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching the LIKE filter, read over the caller's connection.
        GetDataRowLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A String value means LIKE and any other type means '=', exactly as in the
                ' self-connecting GetDataRowLike.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first matching row is kept, even when the pattern matches
                            ' many rows.
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataRow.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this DataTable will be returned 
    ''' if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataRow

        ' Fetches the row with this key over the caller's connection, or returns Nothing.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' The key is bound with AddWithValue, so it is sent as a UniqueIdentifier.
                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Rows after the first are ignored if more than one row has the key.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records. The command will be executed by a SqlDataAdapter using the SqlConnection object specified by the argument.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection) As DataTable

        ' Returns all rows over the caller's connection; the connection may be open or closed,
        ' since Fill handles both.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            ' This command carries no transaction, so it cannot run while the caller holds one
            ' pending on scConnection.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    ' An empty table yields a DataTable with its columns and no rows.
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records. The command will be executed by a SqlDataAdapter using the SqlConnection object specified by the argument.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection) As DataTable

        ' Returns all rows over the caller's connection, ordered by strOrderBy when that text is
        ' not blank.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String


            ' strOrderBy is inserted verbatim after ORDER BY and must be valid SQL for these
            ' columns.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    ' The rows keep the server's order, which is the requested sort when
                    ' strOrderBy is given.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the equality filter over the caller's connection and returns a DataTable.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' The generated column test is "[name] = @name" for every parameter, whatever its
                ' type.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' Parameter objects passed here must not still belong to another command's
                ' collection.
                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality filter plus optional ORDER BY, run over the caller's connection.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' The ORDER BY is added only after the WHERE has been built, so it always comes last
            ' in the statement.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    ' No match gives an empty table with its columns.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the LIKE-for-strings filter over the caller's connection and returns a
        ' DataTable.
        GetDataTableLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Non-string values, such as a Decimal TransactionID, are still matched with
                ' equality.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableLike = New DataTable("aRemoveAdditional")
                    ' Fill opens and closes scConnection only if it was closed when the call
                    ' began.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataTable.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the LIKE filter with an optional ORDER BY over the caller's connection.
        GetDataTableLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The operator is chosen per parameter, so one call can combine LIKE on a job
                ' number with '=' on TransactionID.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' A blank strOrderBy leaves the rows in server order.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableLikeSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' Returns the row with this key in a DataTable, over the caller's connection; a missing
        ' key gives an empty table.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' The Guid is the only parameter in this statement.
                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' Key lookup with an optional ORDER BY, run over the caller's connection.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String


            ' The ORDER BY text follows the key test directly and must be valid SQL for these
            ' columns.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet of all of the records. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection) As DataSet

        ' Returns all rows inside a DataSet, over the caller's connection.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    ' The rows land in a DataSet table named aRemoveAdditional.
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet of all of the records. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection) As DataSet

        ' Returns all rows in a DataSet, ordered when strOrderBy is not blank, over the caller's
        ' connection.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String


            ' Without an ORDER BY, the statement ends right after the table name and its trailing
            ' space.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returns the equality filter's result in a DataSet, over the caller's connection.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' Trim removes '@' from both ends of the name to form the column, so the name must
                ' carry nothing else.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter plus optional ORDER BY, returned as a DataSet over the caller's
        ' connection.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' Nothing and whitespace-only text for strOrderBy both leave out the ORDER BY.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the LIKE-for-strings filter over the caller's connection and returns a DataSet.
        GetDataSetLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only String values switch to LIKE; the caller supplies any wildcards inside the
                ' value.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataSet.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument. 
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the LIKE filter with an optional ORDER BY and returns a DataSet over the
        ' caller's connection.
        GetDataSetLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' "W%" for @RemoveAdditionalWelderNumber becomes [RemoveAdditionalWelderNumber]
                ' LIKE @RemoveAdditionalWelderNumber.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' The ORDER BY sorts only the rows that passed the filter.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Returns the row with this key in a DataSet, over the caller's connection.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' AddWithValue types the Guid as UniqueIdentifier.
                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Key lookup with an optional ORDER BY, returned as a DataSet over the caller's
        ' connection.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String


            ' When strOrderBy is blank, the statement ends with the key test and its trailing
            ' space, which the server accepts.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Same result as GetDataSet by key on the caller's connection; failures carry the
        ' GetRecord prefix.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                ' The key is the only bound value.
                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality-filtered DataSet over the caller's connection; failures carry the GetRecord
        ' prefix.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                ' Each parameter name becomes a bracketed column name, so the names must match
                ' real columns or the server rejects the query.
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The SqlConnection object is specified by the argument.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill the DataSet object using the SqlCommand object.</summary>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE-for-strings filter returned as a DataSet over the caller's connection.
        GetRecordLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A String value selects LIKE, and every other value selects '='.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection and SqlTransaction specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this DataTable will be returned 
    ''' if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataRow

        ' Returns the first row of the unfiltered table, read inside the caller's transaction, so
        ' rows the transaction has written but not yet committed are included.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            ' stTransaction must belong to scConnection, and this overload is the one to use while
            ' that transaction is pending.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection and SqlTransaction specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this 
    ''' DataTable will be returned if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching all parameters by equality, read inside the caller's
        ' transaction.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' Running under stTransaction lets the query see this transaction's own inserts and
            ' updates before commit.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection and SqlTransaction specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this 
    ''' DataTable will be returned if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRowLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Returns the first row matching the LIKE filter, read inside the caller's transaction.
        GetDataRowLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A String value means LIKE and any other value means '='.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The command is bound to both the connection and the transaction, as SqlClient
            ' requires while a local transaction is pending.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message names GetDataRow.
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method retrieves a DataRow object from the table "aRemoveAdditional" using the SqlConnection and SqlTransaction specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object. The first DataRow object in this 
    ''' DataTable will be returned if the DataTable object has at least one row.</summary>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid) As DataRow

        ' Fetches the row with this key inside the caller's transaction, which is how a key just
        ' returned by the transactional Insert can be read back before commit.
        GetDataRow = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' A transaction that belongs to a different connection is rejected by SqlClient when
            ' the query runs.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    Using dtTable As New DataTable("aRemoveAdditional")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataRow: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records. The command will be executed by a SqlDataAdapter using the SqlConnection and SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataTable

        ' Returns all rows, read inside the caller's transaction, including that transaction's
        ' uncommitted changes.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            ' The transaction is set on the command, which the adapter uses as its SelectCommand.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable of all of the records. The command will be executed by a SqlDataAdapter using the SqlConnection and SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataTable

        ' Returns all rows inside the caller's transaction, ordered by strOrderBy when that text
        ' is not blank.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String


            ' strOrderBy is inserted verbatim after ORDER BY, so it must be valid SQL for these
            ' columns.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection and SqlTransaction objects are specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the equality filter inside the caller's transaction and returns a DataTable.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' Reads run under stTransaction, so rows changed earlier in the same transaction are
            ' compared with their new values.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable based on the arguments specified. The SqlConnection and SqlTransaction objects are specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Equality filter plus optional ORDER BY, run inside the caller's transaction.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' A blank strOrderBy leaves the ORDER BY out.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This method returns a new DataTable using the SqlConnection and the SqlTransaction to execute the SqlCommand object.</summary>
    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the LIKE-for-strings filter inside the caller's transaction and returns a
        ' DataTable.
        GetDataTableLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only String values use LIKE, and the caller supplies any wildcards.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableLike = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableLike)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified. The SqlConnection and SqlTransaction objects are specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the LIKE filter with an optional ORDER BY inside the caller's transaction.
        GetDataTableLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' The ORDER BY is appended last, after any WHERE.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableLikeSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified. The SqlConnection and SqlTransaction objects are specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' Returns the row with this key in a DataTable, read inside the caller's transaction.
        GetDataTable = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' The Guid is bound with AddWithValue, which sends it as a UniqueIdentifier.
                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTable = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTable)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataTable based on the arguments specified. The SqlConnection and SqlTransaction objects are specified by the arguments.
    ''' A new SqlCommand object will be created. The SqlDataAdapter will fill a new DataTable object using the SqlCommand object.</summary>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid) As DataTable

        ' Key lookup with an optional ORDER BY, inside the caller's transaction.
        GetDataTableSort = Nothing
        Try
            Dim strSelectCmd As String


            ' The space after the key placeholder separates it from the ORDER BY text.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataTableSort = New DataTable("aRemoveAdditional")
                    sdaAdapter.Fill(GetDataTableSort)

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataTable: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet of all of the records. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataSet

        ' Returns all rows as a DataSet, read inside the caller's transaction.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional]"

            ' The command carries stTransaction, so it can run while that transaction is pending
            ' on scConnection.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet of all of the records. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction) As DataSet

        ' Returns all rows as a DataSet inside the caller's transaction, ordered when strOrderBy
        ' is not blank.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String


            ' strOrderBy goes into the SQL text verbatim, so it must be valid SQL for these
            ' columns.
            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the equality filter inside the caller's transaction and returns a DataSet.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' Both the connection and the transaction come from the caller and stay open after the
            ' query.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality filter plus optional ORDER BY, returned as a DataSet inside the caller's
        ' transaction.
        GetDataSetSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' Whitespace-only text for strOrderBy counts as blank.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the LIKE-for-strings filter inside the caller's transaction and returns a
        ' DataSet.
        GetDataSetLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' String values use LIKE, and every other value compares with '='.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Applies the LIKE filter with an optional ORDER BY and returns a DataSet inside the
        ' caller's transaction.
        GetDataSetLikeSort = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If
            ' Sorting applies to the filtered rows only.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectCmd &= " ORDER BY " & strOrderBy

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Returns the row with this key in a DataSet, read inside the caller's transaction.
        GetDataSet = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' The transaction lets this read see a row inserted earlier in the same transaction.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetDataSet: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid) As DataSet

        ' Same result as GetDataSet by key inside the caller's transaction; failures carry the
        ' GetRecord prefix.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String


            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                           "FROM [aRemoveAdditional] " & _
                           "WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' The command is tied to both the caller's connection and the caller's transaction.
            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Equality-filtered DataSet inside the caller's transaction; failures carry the GetRecord
        ' prefix.
        GetRecord = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                end if
                lstFields.Add("[" & spParameter.ParameterName.Trim(new Char() {"@"c}) & "] = " & spParameter.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                ' Parameter objects passed here must not still belong to another command's
                ' collection.
                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Select method. This overload returns a new DataSet based on the arguments specified. The data will be retrieved using the SqlConnection and the SqlTransaction objects specified by the arguments.</summary>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE-for-strings filter returned as a DataSet inside the caller's transaction.
        GetRecordLike = Nothing
        Try
            Dim strSelectCmd As String
            Dim spParameter As SqlParameter
            Dim lstFields As New List(Of String)

            strSelectCmd = "SELECT " & _
                              "[RemoveAdditionlID], " & _
                              "[TransactionID], " & _
                              "[RemoveAdditionalJobNumber], " & _
                              "[RemoveAdditionalWelderNumber] " & _
                          "FROM [aRemoveAdditional]"
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A String value selects LIKE, and every other value selects '='.
                If TypeOf (spParameter.Value) Is String Then
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParameter.ParameterName)
                Else
                    lstFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParameter.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSelectCmd &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSelectCmd, scConnection, stTransaction)

                cmdSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(cmdSelect)

                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "aRemoveAdditional")

                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.GetRecord: Error retrieving data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region " Delete "

    ''' <summary>Delete method. This methods performs deletes in a new connection created using the global connection string to the XLerate database.</summary>
    Friend Shared Sub Delete( _
                    ByVal guidRemoveAdditionlID As Guid)

        ' Removes the row with this key in a connection of its own, so the delete commits on its
        ' own. A key that matches no row deletes nothing and raises no error.
        Try
            Dim strDeleteCmd As String


            ' Only the key is tested, so every row carrying this key is removed.
            strDeleteCmd = "DELETE FROM [aRemoveAdditional] WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' The connection comes from the global connection string and is opened per call.
            Using cnnXLerate As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnXLerate.Open()
                Using cmdDelete As New SqlCommand(strDeleteCmd, cnnXLerate)

                    ' AddWithValue sends the Guid as a UniqueIdentifier, matching the type used by
                    ' Insert.
                    cmdDelete.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                    ' The affected-row count is discarded, so a missing key cannot be told apart
                    ' from a successful delete.
                    cmdDelete.ExecuteNonQuery()
                End Using

                cnnXLerate.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors the server raises, such as a constraint that blocks the delete, arrive
            ' wrapped with the Delete prefix.
            Throw New System.ApplicationException("clsaRemoveAdditional.Delete: Error deleting data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Delete method. This methods performs delete in the connection specified by the arguments.</summary>
    Friend Shared Sub Delete( _
                    ByVal scConnection As SqlConnection, _
                    ByVal guidRemoveAdditionlID As Guid)

        ' Deletes the row with this key over the caller's connection, which must already be open.
        Try
            Dim strDeleteCmd As String


            strDeleteCmd = "DELETE FROM [aRemoveAdditional] WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' No transaction is attached, so this command cannot run while the caller has a local
            ' transaction pending on scConnection.
            Using cmdDelete As New SqlCommand(strDeleteCmd, scConnection)

                cmdDelete.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                ' The connection stays open after the delete, for the caller to reuse or close.
                cmdDelete.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Delete: Error deleting data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Delete method. This methods performs delete in the connection and transaction specified by the arguments.</summary>
    Friend Shared Sub Delete( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal guidRemoveAdditionlID As Guid)

        ' Deletes the row with this key inside the caller's transaction; the delete becomes
        ' permanent only on commit.
        Try
            Dim strDeleteCmd As String


            strDeleteCmd = "DELETE FROM [aRemoveAdditional] WHERE [RemoveAdditionlID] = @RemoveAdditionlID"

            ' stTransaction must have been started on scConnection.
            Using cmdDelete As New SqlCommand(strDeleteCmd, scConnection, stTransaction)

                cmdDelete.Parameters.AddWithValue("@RemoveAdditionlID", guidRemoveAdditionlID)
                ' A failure leaves the transaction open, and the caller decides whether to roll it
                ' back.
                cmdDelete.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.Delete: Error deleting data from table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " LookupDataRowFromTable "

    ''' <summary>This method returns the first DataRow filtered from the table based on the criteria defined in the array of SqlParameter objects passed into the method.</summary>
    Friend Shared Function LookupDataRowFromTable( _
                    ByVal dtTable As DataTable, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Filters a DataTable already in memory, so no database call is made. The criteria are
        ' written in DataColumn expression syntax, and the SqlParameter objects serve only to
        ' carry names and values.
        Dim lstCriteria As New List(Of String)
        Dim arRows() As DataRow

        ' Any failure below is wrapped with the LookupDataRowFromTable prefix.
        Try
            Dim spParameter As SqlParameter
            For Each spParameter In aspParams
                ' The names follow the same '@' rule as the SQL methods, so the same parameter
                ' objects can be used for both.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ElseIf TypeOf (spParameter.Value) Is String Then
                    ' Strings are single-quoted with embedded quotes doubled, so a value like AB'C
                    ' becomes 'AB''C' and stays one literal.
                    lstCriteria.Add(spParameter.ParameterName.Substring(1) & " = '" & CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (spParameter.Value) Is Boolean Then
                    ' Booleans are concatenated as the text True or False inside quotes.
                    lstCriteria.Add(spParameter.ParameterName.Substring(1) & " = '" & CBool(spParameter.Value) & "'")
                ElseIf TypeOf (spParameter.Value) Is Date Then
                    ' Dates are formatted with the invariant culture's DateTimeFormat inside #
                    ' delimiters, the date literal form of DataColumn expressions, so the text
                    ' does not depend on the machine's regional settings.
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    ' IsNumeric accepts Decimal, Integer, Double and similar types. The invariant
                    ' NumberFormat keeps '.' as the decimal separator, so a TransactionID of
                    ' 1042.5 becomes TransactionID = 1042.5 on any culture.
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    ' Every other value type lands here, including DBNull.Value and Guid. This
                    ' method therefore cannot test for NULL or look a row up by RemoveAdditionlID.
                    Throw New System.ApplicationException("Cannot select by data type '" & spParameter.Value.GetType.ToString & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Column names come from Substring(1), which drops exactly the first character, and
            ' they are not bracketed. With no parameters the filter is empty and Select returns
            ' every row.
            arRows = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray))
            ' Select returns an empty array when nothing matches, and that case returns Nothing
            ' here.
            If arRows Is Nothing OrElse arRows.Length = 0 Then
                Return Nothing
            Else
                ' Select is given no sort argument, so which row comes first depends on how
                ' dtTable was filled.
                Return arRows(0)
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors from Select itself, such as an unknown column name, are wrapped with this
            ' method's prefix.
            Throw New System.ApplicationException("clsaRemoveAdditional.LookupDataRowFromTable: Error filtering data in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>This method returns a DataTable of the records filtered from the original table based on the parameter objects passed into the method.</summary>
    Friend Shared Function LookupDataTableFromTable( _
                    ByVal dtTable As DataTable, _
                    ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returns a new table with the same schema as dtTable, holding copies of the matching
        ' rows; dtTable itself is not changed.
        Dim lstCriteria As New List(Of String)
        Dim arRows() As DataRow
        Dim odtTable As DataTable

        Try
            ' Clone copies the columns, constraints and table name but no rows, giving an empty
            ' table to fill.
            odtTable = dtTable.Clone
            Dim spParameter As SqlParameter
            ' The criteria rules here repeat those of LookupDataRowFromTable, so a change to one
            ' should be made in both.
            For Each spParameter In aspParams
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ElseIf TypeOf (spParameter.Value) Is String Then
                    ' A quote inside the string is doubled so that it stays part of the literal.
                    lstCriteria.Add(spParameter.ParameterName.Substring(1) & " = '" & CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf (spParameter.Value) Is Boolean Then
                    lstCriteria.Add(spParameter.ParameterName.Substring(1) & " = '" & CBool(spParameter.Value) & "'")
                ElseIf TypeOf (spParameter.Value) Is Date Then
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    lstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & spParameter.Value.GetType.ToString & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is empty and every row of dtTable is copied.
            arRows = dtTable.Select(String.Join(" AND ", lstCriteria.ToArray))
            ' Select returns an empty array rather than Nothing when nothing matches, so the loop
            ' below simply does not run.
            If Not arRows Is Nothing Then
                For Each drRow As DataRow In arRows
                    ' ImportRow copies the values and the row state into odtTable. A row marked
                    ' Modified in dtTable is Modified in the result too, and the copy is
                    ' independent of the original.
                    odtTable.ImportRow(drRow)
                Next
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsaRemoveAdditional.LookupDataTableFromTable: Error filtering data in table ""aRemoveAdditional"": " & ex.Message, ex)
        End Try
        ' An exception skips this Return. On success, an empty table rather than Nothing means no
        ' row matched.
        Return odtTable
    End Function

#End Region

#Region " Update Primary Key "

    ''' <summary>
    ''' Moves every row from one TransactionID to another in a single statement on the caller's open
    ''' connection. There is no Try here, so SqlException and other errors reach the caller
    ''' unwrapped, not as ApplicationException.
    ''' </summary>
    Friend Shared Sub UpdateTransactionID(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTransactionID As Long, ByVal lngNewTransactionID As Long)
        ' Rows whose TransactionID is NULL never match. Zero matching rows is not an error and
        ' changes nothing.
        Dim sSQL As String = "UPDATE aRemoveAdditional SET TransactionID = @NewTransactionID WHERE(TransactionID = @TransactionID)"
        Using cmdUpdate As New SqlCommand(sSQL, scConnection)
            ' AddWithValue infers BigInt from a Long, while the other methods bind TransactionID
            ' as Decimal; the server converts the types for the comparison.
            cmdUpdate.Parameters.AddWithValue("@TransactionID", lngTransactionID)
            cmdUpdate.Parameters.AddWithValue("@NewTransactionID", lngNewTransactionID)
            ' No transaction is attached, so this cannot run while the caller has a local
            ' transaction pending on scConnection, and the affected-row count is discarded.
            cmdUpdate.ExecuteNonQuery()
        End Using
    End Sub

#End Region

End Class
