#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

#End Region

''' <summary>
''' Holds only Shared members and is used without creating instances; Friend keeps it inside this
''' assembly and NotInheritable closes it to subclassing.
''' </summary>
Friend NotInheritable Class clseaTransactionTypes

#Region " Insert Overloads "

#Region " Return New PK "

    Friend Shared Function Insert(ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String) As Long

        Try
            ' Only the two text columns are listed, so the server supplies TransactionTypeID
            ' itself; the ID reaches the caller through the identity query that follows.
            Dim strSQL As String = "INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeDescription, @TransactionTypeNo)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                ' Insert the record
                Using cmd As New SqlCommand(strSQL, cnn)

                    ' NVarChar is given without a size, so the provider sizes the parameter from
                    ' the string it is given.
                    cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                    ' The INSERT must finish before @@Identity is read; if the two commands were
                    ' swapped, the query would return whatever identity the session produced
                    ' earlier, or NULL.
                    cmd.ExecuteNonQuery()
                End Using

                ' Retrieve PK
                Dim lngTransactionTypeID As Long

                ' @@Identity holds the last identity value generated in this session, so it is
                ' read straight after the INSERT on the same open connection rather than on a new
                ' one.
                Using cmd As New SqlCommand("SELECT @@Identity", cnn)
                    ' @@Identity comes back as a boxed numeric value, and CType converts it to
                    ' Long; a server value of 42 therefore returns as 42L.
                    lngTransactionTypeID = CType(cmd.ExecuteScalar, Long)
                End Using

                ' Close is called explicitly here, though leaving the Using block would close the
                ' connection through Dispose anyway.
                cnn.Close()

                Return lngTransactionTypeID
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it is not buried inside an
            ' ApplicationException; the runtime raises it again at the end of the Catch block in
            ' any case.
            Throw
        Catch ex As Exception
            ' Any other failure, from opening the connection to converting the identity, becomes
            ' one ApplicationException whose message names the method and table and whose
            ' InnerException keeps the original error and stack.
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Accept Current PK "

    ''' <summary>
    ''' Inserts a row whose TransactionTypeID is chosen by the caller rather than generated by the
    ''' server, on a connection of its own. There is nothing to return, because the ID is already
    ''' known.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            ' The batch turns IDENTITY_INSERT on, inserts the row, and turns it off again, all in
            ' a single command. This lets an explicit value go into the identity column and leaves
            ' the table in its normal mode for later statements. SQL Server allows only one table
            ' per session to have IDENTITY_INSERT ON at a time, so leaving it on would block the
            ' same statement for another table on that session.
            Dim strSQL As String = "SET IDENTITY_INSERT [eaTransactionTypes] ON; INSERT INTO [eaTransactionTypes] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeNo); SET IDENTITY_INSERT [eaTransactionTypes] OFF"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                ' Insert the record
                Using cmd As New SqlCommand(strSQL, cnn)

                    ' BigInt matches the Long argument, so IDs beyond the Int32 range pass to the
                    ' server unchanged.
                    cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                    cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                    cmd.ExecuteNonQuery()
                End Using

                ' This closes the connection only after the whole batch, including the closing SET
                ' IDENTITY_INSERT OFF, has run.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Insert Overloads (Transaction) "

#Region " Return New PK "

    ''' <summary>
    ''' Does the same work as the self-connecting overload, but on the caller's connection. That
    ''' connection must already be open, because ExecuteNonQuery does not open it, and it is neither
    ''' closed nor disposed here, so the caller keeps ownership of it. The commands carry no
    ''' transaction, so this overload cannot be used while the connection has a pending local
    ''' SqlTransaction: SqlClient refuses commands that do not carry it. The overloads that take
    ''' stTransaction cover that case.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String) As Long

        Try
            ' The SQL text is the same as in the self-connecting overload; only the connection's
            ' ownership differs.
            Dim strSQL As String = "INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeDescription, @TransactionTypeNo)"

            ' Insert the record
            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                ' If this INSERT fails, the method exits through the Catch block before any
                ' identity is read, so no stale ID can be returned.
                cmd.ExecuteNonQuery()
            End Using

            ' Retrieve PK
            Dim lngTransactionTypeID As Long

            ' Running on scConnection keeps the identity query in the same session that ran the
            ' INSERT above. A new connection would belong to a different session and would not see
            ' this row's identity.
            Using cmd As New SqlCommand("SELECT @@Identity", scConnection)
                lngTransactionTypeID = CType(cmd.ExecuteScalar, Long)
            End Using

            ' The connection is returned to the caller still open, ready for further statements in
            ' the same unit of work.
            Return lngTransactionTypeID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Accept Current PK "

    ''' <summary>
    ''' Inserts a row with a caller-chosen ID on the caller's open connection. Unlike the
    ''' self-connecting overload, this batch sends no SET IDENTITY_INSERT, so the explicit value is
    ''' accepted only if the session already allows it. For an identity column, the caller must
    ''' enable IDENTITY_INSERT on scConnection before calling and disable it afterwards.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            ' This is a plain INSERT listing TransactionTypeID, with no SET statements around it;
            ' this is what separates it from the text at the top of the self-connecting variant.
            Dim strSQL As String = "INSERT INTO [eaTransactionTypes] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeNo)"

            ' Insert the record
            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                ' The affected-row count is discarded; a rejected insert shows up only as an
                ' exception from this call.
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Insert Overloads (Transaction) "

#Region " Return New PK "

    ''' <summary>
    ''' Insert-and-return-ID enlisted in the caller's transaction. Both commands carry
    ''' stTransaction, so the row and the identity read belong to that transaction. If the caller
    ''' later rolls back, the row disappears, but SQL Server does not roll back identity values, so
    ''' the returned ID is consumed and a later insert receives the next one.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String) As Long

        Try
            Dim strSQL As String = "INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeDescription, @TransactionTypeNo)"

            ' Insert the record
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                cmd.ExecuteNonQuery()
            End Using

            ' Retrieve PK
            Dim lngTransactionTypeID As Long

            ' The identity query must carry the same transaction as the INSERT for the same
            ' reason; the connection has a pending local transaction, so a command without it
            ' would be refused.
            Using cmd As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                lngTransactionTypeID = CType(cmd.ExecuteScalar, Long)
            End Using

            ' The ID is returned before the caller commits, so it refers to a row that other
            ' sessions may not see until the commit.
            Return lngTransactionTypeID

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Accept Current PK "

    ''' <summary>
    ''' Explicit-ID insert inside the caller's transaction. As in the connection-only variant, no
    ''' IDENTITY_INSERT statement is sent, so for an identity column the caller's session must
    ''' already allow explicit values. Whether the row stays depends on the caller committing
    ''' stTransaction.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            Dim strSQL As String = "INSERT INTO [eaTransactionTypes] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo]) VALUES (@TransactionTypeID, @TransactionTypeDescription, @TransactionTypeNo)"

            ' Insert the record
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                ' A failure here leaves stTransaction open; rolling it back or carrying on is left
                ' to the caller, who catches the wrapped exception.
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Insert: Error inserting record to table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Update Overloads "

#Region "All Columns Individually Overridable"

    ''' <summary>
    ''' Overwrites both editable columns of the row with the given ID, using a connection of its
    ''' own. Both columns are written on every call, so a caller that wants to change only one must
    ''' first read the other and pass it back unchanged, or use the ParamArray overload instead. If
    ''' no row has that ID, the UPDATE affects nothing and the method returns without error.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            ' The WHERE clause matches on TransactionTypeID alone, so at most the rows carrying
            ' that ID are changed and no other rows are touched.
            Dim strSQL As String = "UPDATE [eaTransactionTypes] SET [TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeNo] = @TransactionTypeNo WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                    cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                    cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                    ' The affected-row count returned by ExecuteNonQuery is ignored, so a missing
                    ' ID and a successful update look the same to the caller.
                    cmd.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Params-based Update (by category)"

    Friend Shared Sub Update(ByVal lngTransactionTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Example Invocation:
        '
        ' clseaTransactionTypes.Update(Primary Key, _
        '       New SqlParameter("@ColName", value), _
        '       New SqlParameter("@ColName", value))

        Dim strSQL As String
        ' Collects one "[column] = @name" fragment per parameter, in argument order, to be joined
        ' into the SET list.
        Dim lstParts As New List(Of String)

        Try
            ' The names are checked and turned into SQL before any connection is opened, so a bad
            ' name fails without a round trip to the server.
            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' TrimStart removes only leading @ characters, so "@TransactionTypeDescription"
                ' becomes the column [TransactionTypeDescription], while the original name stays
                ' as the placeholder on the right-hand side.
                lstParts.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' Fragments are separated by ", ", so two parameters give SET
            ' [TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeNo] =
            ' @TransactionTypeNo. With no parameters the list is empty and the text reads "SET
            ' WHERE"; the server rejects this, and the error reaches the caller wrapped in an
            ' ApplicationException.
            strSQL = "UPDATE [eaTransactionTypes] SET " & String.Join(", ", lstParts.ToArray) & " WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' The key parameter is added by the method itself, so callers pass only the
                    ' columns they want to change.
                    cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                    ' AddRange adds the caller's own SqlParameter objects. A SqlParameter can
                    ' belong to only one parameter collection, so these same instances cannot be
                    ' added to another command later; build new ones for each call.
                    cmd.Parameters.AddRange(aspParams)
                    cmd.ExecuteNonQuery()
                End Using

                ' By the time the connection closes here, the UPDATE has already been committed by
                ' the server in autocommit mode.
                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' An ApplicationException thrown by the name check inside the Try is caught here too,
            ' so the caller sees it wrapped once more under the Update message.
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Update Overloads (Transaction) "

#Region "All Columns Individually Overridable"

    ''' <summary>
    ''' Column-wise update on the caller's connection. The connection must be open, and it is left
    ''' open afterwards for the caller to close. The command carries no transaction, so the
    ''' connection must not be inside a pending local transaction when this is called.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            Dim strSQL As String = "UPDATE [eaTransactionTypes] SET [TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeNo] = @TransactionTypeNo WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                ' A missing ID changes nothing and raises nothing, exactly as in the
                ' self-connecting overload.
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Params-based Update (by category)"

    ''' <summary>
    ''' Partial update on the caller's open connection. The SET list is built from the parameter
    ''' names exactly as in the self-connecting variant. The command carries no transaction, so the
    ''' connection must not have a pending local one.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Example Invocation:
        '
        ' clseaTransactionTypes.Update(Primary Key, _
        '       New SqlParameter("@ColName", value), _
        '       New SqlParameter("@ColName", value))

        Dim strSQL As String
        Dim lstParts As New List(Of String)

        Try
            ' The parameters are validated in order, and the first name without a leading @ stops
            ' the loop before any SQL is built.
            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' The column name is wrapped in square brackets, so a column whose name is a
                ' reserved word still parses as an identifier.
                lstParts.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' The key condition is fixed text, so the caller's parameters can only choose which
            ' columns are set, never which row is targeted.
            strSQL = "UPDATE [eaTransactionTypes] SET " & String.Join(", ", lstParts.ToArray) & " WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                ' The caller's parameters are added after the key, and their names must match the
                ' placeholders written into the SET list above.
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Update Overloads (Transaction) "

#Region "All Columns Individually Overridable"

    ''' <summary>
    ''' Column-wise update enlisted in stTransaction. Nothing is durable until the caller commits,
    ''' and a rollback restores both columns to their previous values.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long, ByVal strTransactionTypeDescription As String, ByVal strTransactionTypeNo As String)

        Try
            Dim strSQL As String = "UPDATE [eaTransactionTypes] SET [TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeNo] = @TransactionTypeNo WHERE [TransactionTypeID] = @TransactionTypeID"

            ' Passing stTransaction is what lets the command run on a connection with a pending
            ' local transaction; SqlClient rejects it otherwise.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmd.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar).Value = strTransactionTypeDescription
                cmd.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar).Value = strTransactionTypeNo
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Params-based Update (by category)"

    ''' <summary>
    ''' Partial update inside the caller's transaction, under the same naming rules. The
    ''' SqlParameter instances stay attached to this command's collection after the call returns.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Example Invocation:
        '
        ' clseaTransactionTypes.Update(Primary Key, _
        '       New SqlParameter("@ColName", value), _
        '       New SqlParameter("@ColName", value))

        Dim strSQL As String
        Dim lstParts As New List(Of String)

        Try
            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstParts.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next

            ' The SQL text matches the other partial updates; only the transaction attached below
            ' differs.
            strSQL = "UPDATE [eaTransactionTypes] SET " & String.Join(", ", lstParts.ToArray) & " WHERE [TransactionTypeID] = @TransactionTypeID"

            ' Both the connection and the transaction belong to the caller and are not disposed
            ' here; the Using disposes only the command.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Update: Error updating record in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " GetDataRow Overloads "

#Region "All Records"

    ''' <summary>
    ''' Reads the whole table but keeps only the first row returned. There is no ORDER BY, so the
    ''' server does not define which row comes first, and the result is predictable only when the
    ''' table holds a single row. Returns Nothing when the table is empty.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' Fill runs the SELECT and loads every row into dt, even though only the first
                    ' row is kept below.
                    Using da As New SqlDataAdapter(cmd)
                        ' The row handed back below still belongs to this DataTable. Disposing the
                        ' table at End Using does not clear its rows, so the caller can still read
                        ' the row's values and its Table property.
                        Using dt As New DataTable("eaTransactionTypes")
                            da.Fill(dt)

                            ' The count check guards the index: Rows(0) on an empty table would
                            ' throw, so the Nothing set when drData was declared is returned
                            ' instead.
                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        ' The return sits after the Try block, so it is reached only when no exception escaped;
        ' drData is therefore either a loaded row or Nothing.
        Return drData

    End Function

#End Region

#Region " Params-based (by category)"

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' This check has no comment of its own, but it follows the same rule as elsewhere:
                ' a name without @ throws here, and the Catch below wraps that exception once
                ' more.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' Trim removes @ from both ends of the name, unlike the TrimStart used in the
                ' update methods; for a normal name such as "@TransactionTypeNo" both give
                ' "TransactionTypeNo".
                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join. Conditions are combined with AND, so
                ' every filter must match: two parameters give WHERE [TransactionTypeDescription]
                ' = @TransactionTypeDescription AND [TransactionTypeNo] = @TransactionTypeNo.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The caller's parameters are bound to the names written into the WHERE text
                    ' above, so values reach the server as parameters rather than as part of the
                    ' SQL text.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("eaTransactionTypes")
                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                ' Even when several rows match, only the first is returned, and
                                ' without ORDER BY the server does not define which one that is.
                                drData = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Works like GetDataRow(params), but a parameter whose Value is a String is compared with
    ''' LIKE, so the caller supplies any wildcards. "%Sale%" matches any text containing Sale, while
    ''' "Sale" without wildcards matches only that text apart from LIKE's own special characters.
    ''' Values of other types, such as a Long ID, still use =.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' The choice depends on the runtime type of Value: a number boxed as Object uses
                ' =, while the same number passed as the string "5" uses LIKE.
                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                ' LIKE and = conditions can be mixed in one WHERE clause; AND still requires all
                ' of them to hold.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("eaTransactionTypes")
                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message prefix is GetDataRow, the same one used by the exact-match overloads.
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' Looks up a single row by ID and returns it, or Nothing when no row has that ID. Unlike the
    ''' parameter-based overloads, the filter here is fixed, so no names are validated.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngTransactionTypeID As Long) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' AddWithValue infers the SQL type from the Long argument, giving BigInt, the
                    ' same type the insert and update methods state explicitly.
                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("eaTransactionTypes")
                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#End Region

#Region " GetDataTable Overloads "

#Region "All Records"

    ''' <summary>
    ''' Returns every row of the table in a new DataTable named eaTransactionTypes. An empty table
    ''' comes back as a DataTable with zero rows, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Dim dtData As DataTable
        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        ' The table is created just before Fill and, unlike the one in GetDataRow,
                        ' is not inside a Using, because it is handed to the caller, who then owns
                        ' it.
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        ' On failure the Catch always throws, so dtData is returned only after a successful Fill.
        Return dtData

    End Function

    ''' <summary>
    ''' strOrderBy is appended as written and must be valid ORDER BY text, for example
    ''' "[TransactionTypeDescription] DESC". An empty string leaves out the ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtData As DataTable

        Try
            ' The order text follows the table name directly, so "[TransactionTypeNo]" produces
            ' ... FROM [eaTransactionTypes] ORDER BY [TransactionTypeNo]. Nothing or
            ' whitespace-only text adds nothing, because IsNullOrWhiteSpace treats both as blank.
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        ' Fill adds rows to the DataTable in the order the server returns them, so
                        ' the ORDER BY above decides the row order the caller sees.
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' Returns all rows that equal every parameter's value. With no parameters it returns the whole
    ''' table, the same as GetDataTable().
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' Each parameter contributes one "[column] = @name" condition, so passing the same
                ' column twice asks for a row equal to both values.
                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' The WHERE clause is added only when at least one condition was built; an
                ' unconditional "WHERE" with nothing after it would not parse.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' AddRange attaches the caller's parameter objects themselves, so they cannot
                    ' be reused in another command afterwards.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The ORDER BY is appended only after the WHERE clause is complete; moving this line
            ' above the filter loop would put ORDER BY before WHERE, and the statement would fail.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE-matching version of GetDataTable(params): string values use LIKE with wildcards the
    ''' caller supplies, other values use =, and all conditions are joined with AND. With no
    ''' parameters it returns every row.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' With @TransactionTypeDescription = "%fee%" and @TransactionTypeID = 3L, the
                ' clauses become [TransactionTypeDescription] LIKE @TransactionTypeDescription AND
                ' [TransactionTypeID] = @TransactionTypeID.
                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The values themselves, wildcards included, travel as parameters; only the
                    ' column names and operators are written into the SQL text.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE filtering with an ORDER BY appended after the WHERE clause whenever strOrderBy holds
    ''' non-blank text, so the rows come back in that order.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The sort text is placed after any WHERE clause, and with no filters it follows the
            ' table name directly.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' Returns a DataTable holding the rows whose ID equals the argument; the table has zero rows
    ''' when none match.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    ' The ID is bound as a parameter, so only the value changes between calls and
                    ' the SQL text stays the same.
                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' ID lookup with ordering appended after the WHERE clause. The order text comes first in the
    ''' signature, before the ID, and is appended unchanged.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            ' The ORDER BY follows the fixed ID condition, and blank or Nothing order text leaves
            ' the statement exactly as in GetDataTable(ID).
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        dtData = New DataTable("eaTransactionTypes")
                        da.Fill(dtData)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#End Region

#Region " GetDataSet Overloads "

#Region "All Records"

    ''' <summary>
    ''' Loads the whole table into a new DataSet as a DataTable named eaTransactionTypes, which
    ''' callers read as ds.Tables("eaTransactionTypes").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        ' Passing a table name to Fill puts the result into a table of that name
                        ' instead of the adapter's default name "Table".
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Whole-table DataSet with optional ORDER BY text appended exactly as given; blank text leaves
    ''' the rows in server order.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' DataSet holding the rows that match all equality filters. With no parameters it contains the
    ''' whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' The conditions are joined with AND, so the DataSet's table holds only rows
                ' satisfying every parameter.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        ' The filtered rows go into the same eaTransactionTypes table name used by
                        ' the unfiltered overloads, so callers read them the same way.
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Equality-filtered DataSet with ORDER BY text appended after the WHERE clause when the text
    ''' is not blank.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' ORDER BY must come last in the statement, which is why this step follows the WHERE
            ' construction.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' DataSet version of the LIKE search: string values match by pattern, other values by
    ''' equality, and all conditions must hold.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' A string value with no wildcard still goes through LIKE, so a value such as
                ' "50%" widens the match because % is a wildcard there.
                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet with ordering; the filters are built first and the ORDER BY is
    ''' appended after them.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' Blank order text leaves the rows in whatever order the server returns them.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' DataSet holding the rows whose TransactionTypeID equals the argument; the named table is
    ''' empty when none match.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' ID-filtered DataSet with optional ORDER BY text appended after the fixed WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Return DataSet with single record "

    ''' <summary>
    ''' Runs the same query as GetDataSet(ID) and returns the same shape of DataSet; only the method
    ''' name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        ' The single matching row, if any, is in
                        ' ds.Tables("eaTransactionTypes").Rows(0); the table is empty when the ID
                        ' is unknown.
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Params-based (by category)"

    ''' <summary>
    ''' Equality-filtered DataSet, the same as GetDataSet(params) apart from the GetRecord name in
    ''' the error message.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet, the same as GetDataSetLike(params) apart from the GetRecord name in
    ''' the error message.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    ' String values are compared with LIKE, so a "%" pattern in a description
                    ' filter matches any row whose description is not NULL.
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet
                        da.Fill(dsData, "eaTransactionTypes")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#End Region

#Region " GetDataRow Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' First-row read on the caller's connection. SqlDataAdapter.Fill opens a closed connection and
    ''' closes it again afterwards, and leaves an already open one open, so this read works whether
    ''' or not the caller opened scConnection. The command carries no transaction, so the connection
    ''' must not have a pending local one.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            ' Only the command and adapter are disposed here; scConnection stays with the caller.
            Using cmd As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            ' As in the self-connecting overload, the row returned still
                            ' references the DataTable created in this method.
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#Region " Params-based (by category)"

    ''' <summary>
    ''' First row matching all equality filters, read on the caller's connection; returns Nothing
    ''' when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' The name check runs before the SQL is built, and its ApplicationException is
                ' wrapped again by the Catch below.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                ' Parameters are bound to the command on the caller's connection; Fill then opens
                ' that connection if it is closed.
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' LIKE variant of the first-row lookup on the caller's connection; strings use patterns and
    ''' other values use equality.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    ' Only the operator differs between the two branches; the column name and
                    ' placeholder are built the same way in both.
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' Single-row lookup by ID on the caller's connection, returning Nothing when the ID is
    ''' unknown.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                ' The ID is bound with AddWithValue, which infers BigInt from the Long.
                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#End Region

#Region " GetDataTable Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' Whole table read on the caller's connection into a new DataTable, which the caller then
    ''' owns; Fill opens and closes the connection itself if it arrives closed.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cmd As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Sorted whole-table read on the caller's connection. The order text comes first in the
    ''' signature and is appended only when it is not blank.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        Dim dtData As DataTable

        Try
            ' The order text becomes part of the SQL itself rather than a parameter, so it must be
            ' valid ORDER BY syntax.
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' Equality-filtered DataTable read on the caller's connection; with no parameters it returns
    ''' every row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' All conditions are joined with AND; OR between filters is not expressed by any
                ' of these methods.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Equality filter plus ordering on the caller's connection; the connection parameter sits
    ''' between the order text and the ParamArray.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The ORDER BY is appended after the filter text, so it applies to the filtered rows.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataTable read on the caller's connection; the same string-versus-other-type
    ''' rule decides each operator.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' The type test uses the value object itself, so a Nothing value is not a String
                ' and falls into the equality branch.
                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE filtering with ordering on the caller's connection; the ORDER BY is skipped for blank
    ''' text.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' ID-filtered DataTable on the caller's connection; zero rows when no row has that ID.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' ID-filtered DataTable with optional ordering on the caller's connection; the order text is
    ''' appended after the ID condition.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#End Region

#Region " GetDataSet Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' Whole-table DataSet on the caller's connection. The result table is named
    ''' eaTransactionTypes, just as in the self-connecting overloads.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cmd As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet on the caller's connection, with the order text appended only
    ''' when it is not blank.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection; with no parameters it contains every
    ''' row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                ' The name check on the line above stops any parameter without @ before this
                ' fragment is built.
                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Equality filter plus ordering into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The sort text follows the WHERE clause, so the statement reads SELECT ... WHERE ...
            ' ORDER BY ....
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection; the caller supplies the wildcards in
    ''' string values.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE filtering plus ordering into a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' ID-filtered DataSet on the caller's connection; its table is empty when the ID is unknown.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' ID-filtered DataSet with optional ordering on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Return DataSet with single record "

    ''' <summary>
    ''' Same query and result as GetDataSet(scConnection, ID); only the error message prefix
    ''' differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Params-based (by category)"

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection under the GetRecord name; same SQL as
    ''' GetDataSet(scConnection, params).
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection under the GetRecord name; same SQL as
    ''' GetDataSetLike(scConnection, params).
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#End Region

#Region " GetDataRow Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' First-row read inside the caller's transaction. Because the command carries stTransaction,
    ''' it sees rows that transaction has inserted or changed but not yet committed. The order of
    ''' rows is not defined, so the first row is predictable only for a single-row table.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            ' Attaching stTransaction is required here: on a connection with a pending local
            ' transaction, SqlClient refuses a command that does not carry it.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#Region " Params-based (by category)"

    ''' <summary>
    ''' First row matching all equality filters, read inside the caller's transaction; returns
    ''' Nothing when no row matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' An invalid parameter name aborts the read, but it does not affect stTransaction;
                ' rollback remains the caller's decision.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' LIKE variant of the first-row lookup inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' Single-row lookup by ID inside the caller's transaction. It sees a row inserted earlier in
    ''' the same transaction even before commit.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long) As DataRow

        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("eaTransactionTypes")
                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataRow: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

#End Region

#End Region

#Region " GetDataTable Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' Whole-table DataTable read inside the caller's transaction, including that transaction's
    ''' uncommitted changes.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Sorted whole-table read inside the caller's transaction, with the order text appended
    ''' unchanged when it is not blank.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' Equality-filtered DataTable inside the caller's transaction; with no parameters it returns
    ''' every row visible to that transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                ' The WHERE clause is appended only for a non-empty list, so zero parameters leave
                ' a plain SELECT.
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Equality filter plus ordering inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            ' The ORDER BY is appended last, after any filter conditions.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' LIKE filtering with ordering inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' ID-filtered DataTable inside the caller's transaction; zero rows when no row visible to it
    ''' has the ID.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' ID-filtered DataTable with optional ordering inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long) As DataTable

        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dtData = New DataTable("eaTransactionTypes")
                    da.Fill(dtData)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataTable: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

#End Region

#End Region

#Region " GetDataSet Overloads (Transaction) "

#Region "All Records"

    ''' <summary>
    ''' Whole-table DataSet read inside the caller's transaction, with the table named
    ''' eaTransactionTypes.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "By Category Filter"

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Equality filter plus ordering into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE filtering plus ordering into a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Retrieve record by PK "

    ''' <summary>
    ''' ID-filtered DataSet inside the caller's transaction. No sorted ID variant sits beside it in
    ''' this group.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetDataSet: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Return DataSet with single record "

    ''' <summary>
    ''' Same query and result as GetDataSet(scConnection, stTransaction, ID); only the error message
    ''' prefix differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region " Params-based (by category)"

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim lstFields As New List(Of String)

            strSQL = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo] FROM [eaTransactionTypes]"

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstFields.ToArray, " AND ")
            End If

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet
                    da.Fill(dsData, "eaTransactionTypes")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.GetRecord: Error retrieving data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Deletes the row with the given ID on a connection of its own. An ID that matches no row
    ''' deletes nothing and raises no error, because the affected-row count is not checked.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngTransactionTypeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)

                    cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)
                    ' The DELETE is committed on its own in autocommit mode; there is no way to
                    ' undo it from this method.
                    cmd.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Delete: Error deleting data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#Region " Delete Methods (Transaction) "

    ''' <summary>
    ''' Delete on the caller's open connection. ExecuteNonQuery does not open it, and the command
    ''' carries no transaction, so the connection must not be inside a pending local one.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngTransactionTypeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Delete: Error deleting data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete enlisted in the caller's transaction; the row is removed permanently only when the
    ''' caller commits, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngTransactionTypeID As Long)

        Try
            Dim strSQL As String = "DELETE FROM [eaTransactionTypes] WHERE [TransactionTypeID] = @TransactionTypeID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@TransactionTypeID", lngTransactionTypeID)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.Delete: Error deleting data from table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region " Hashtable Lookup Methods "

    ''' <summary>
    ''' Searches a DataTable already in memory rather than the database, and returns the first
    ''' matching row or Nothing. The parameters are turned into a DataTable.Select filter
    ''' expression, so each value is written into the expression text instead of being bound. Column
    ''' names come from the parameter names without their first character and are used without
    ''' brackets.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' This is method does a search and returns the first record found

        Dim lstFields As New List(Of String)

        Try
            ' Each value type has its own literal syntax in a filter expression, so the branches
            ' below format each one separately and join them with AND.
            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    ' String values are quoted with each ' doubled, so it's becomes 'it''s' and
                    ' the quote cannot end the literal early.
                    lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CType(sp.Value, String).Replace("'", "''") & "'")

                ElseIf TypeOf sp.Value Is Boolean Then
                    ' Concatenating a Boolean in Visual Basic writes True or False, so the
                    ' condition reads like Name = 'True', with the word in quotes.
                    lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CType(sp.Value, Boolean) & "'")

                ElseIf TypeOf sp.Value Is Date Then
                    ' Dates go between # signs, the date literal form of the filter syntax, and
                    ' the invariant culture's DateTimeFormat keeps the text independent of the
                    ' machine's regional settings.
                    lstFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))

                ElseIf IsNumeric(sp.Value) Then
                    ' IsNumeric accepts any value convertible to a number, and the invariant
                    ' NumberFormat writes the decimal separator as a dot, so 2.5 appears as 2.5
                    ' even under a culture that uses a comma.
                    lstFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))

                Else
                    ' Any other type, such as a Guid or a byte array, has no literal form in this
                    ' code and is rejected with its type name.
                    Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")

                End If
            Next

            ' An empty parameter list yields an empty filter, and Select with an empty string
            ' returns all rows, so the first element of the full result comes back.
            Dim rows() As DataRow = dtTable.Select(String.Join(" AND ", lstFields.ToArray))

            ' Select returns an empty array when nothing matches, so the Length test is what finds
            ' that case; the Nothing test adds a further guard.
            If rows Is Nothing OrElse rows.Length = 0 Then
                Return Nothing
            Else
                ' The row returned is the one inside dtTable itself, not a copy, so changing it
                ' changes the caller's table.
                Return rows(0)
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.LookupDataRowFromTable: Error filtering data in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same filter building as LookupDataRowFromTable, but copies every matching row into
    ''' a new table with the source's schema, so the result can be changed without touching dtTable.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' This is method does a search and returns a table of records

        Dim lstFields As New List(Of String)
        Dim dr() As DataRow
        Dim datarow As DataRow
        Dim dtDataTable As DataTable

        Try
            ' Clone copies the columns and constraints but no rows, giving an empty table with the
            ' same schema to import into.
            dtDataTable = dtTable.Clone

            For Each sp As SqlParameter In aspParams
                ' Alien parameters will be handled by the ADO.NET provider
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)

                If TypeOf sp.Value Is String Then
                    lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CType(sp.Value, String).Replace("'", "''") & "'")

                ElseIf TypeOf sp.Value Is Boolean Then
                    lstFields.Add(sp.ParameterName.Substring(1) & " = '" & CType(sp.Value, Boolean) & "'")

                ElseIf TypeOf sp.Value Is Date Then
                    lstFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))

                ElseIf IsNumeric(sp.Value) Then
                    lstFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))

                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")

                End If
            Next

            ' As in the single-row lookup, an empty filter selects every row, so a call with no
            ' parameters copies the whole table.
            dr = dtTable.Select(String.Join(" AND ", lstFields.ToArray))

            If Not dr Is Nothing Then
                For Each datarow In dr
                    ' ImportRow copies the row's values and RowState into the clone. Adding the
                    ' original DataRow with Rows.Add would fail, because that row already belongs
                    ' to dtTable.
                    dtDataTable.ImportRow(datarow)
                Next
            End If

            ' With no matches the caller still receives the empty clone, never Nothing.
            Return dtDataTable

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransactionTypes.LookupDataTableFromTable: Error filtering data in table ""eaTransactionTypes"": " & ex.Message, ex)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Finds the ID of a row whose description contains the given text, on the caller's connection,
    ''' which must be open because ExecuteReader does not open it. The pattern is %text%, so "Fee"
    ''' also matches "Late Fee Reversal". When several rows match, the loop keeps the ID of the last
    ''' row read; when none match it returns 0. There is no Try block here, so SqlException and
    ''' conversion errors reach the caller unwrapped.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As SqlClient.SqlConnection, ByVal strTransactionTypeDescription As String) As Integer

        Dim intTransactionTypeID As Integer
        ' The query selects only the ID column, so dr(0) below is always TransactionTypeID.
        Dim strSQL As String = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeDescription LIKE @TransactionTypeDescription)"
        Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

        ' AddWithValue first binds the raw text, then .Value replaces it with the text wrapped in
        ' % signs, so only the wrapped value is sent. Any % or _ already in the argument also act
        ' as wildcards.
        cmd.Parameters.AddWithValue("@TransactionTypeDescription", strTransactionTypeDescription).Value = "%" & strTransactionTypeDescription & "%"

        Dim dr As SqlClient.SqlDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            ' CInt narrows the value to Integer, so an ID above Integer.MaxValue raises an
            ' OverflowException.
            intTransactionTypeID = CInt(dr(0))
        End While

        ' The reader is closed before returning because an open reader blocks further commands on
        ' the same connection.
        dr.Close()

        Return intTransactionTypeID

    End Function

    ''' <summary>
    ''' Looks up an ID by substring match on a connection of its own. When nothing matches, it
    ''' inserts a new row with this description and an empty TransactionTypeNo and returns the new
    ''' ID. The no-match case is detected by the ID still being 0, the Integer default, after the
    ''' read loop.
    ''' </summary>
    Friend Shared Function GetID(ByVal strTransactionTypeDescription As String) As Integer

        Dim intTransactionTypeID As Integer
        Dim dr As SqlClient.SqlDataReader
        Dim strSQL As String = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeDescription LIKE @TransactionTypeDescription)"

        Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            ' Wrapping the text in % signs makes this a contains-match, so a short description can
            ' match, and return, a longer existing one instead of leading to an insert.
            cmd.Parameters.AddWithValue("@TransactionTypeDescription", strTransactionTypeDescription).Value = "%" & strTransactionTypeDescription & "%"

            dr = cmd.ExecuteReader
            While dr.Read
                ' Each matching row overwrites the previous value, so the ID returned is the one
                ' from the last matching row read.
                intTransactionTypeID = CInt(dr(0))
            End While

            If intTransactionTypeID = 0 Then
                ' Insert opens a separate connection, so it can run while this connection's reader
                ' is still open; its Long result is narrowed with CInt in the same way as the IDs
                ' read above.
                intTransactionTypeID = CInt(Insert(strTransactionTypeDescription, ""))
            End If

            dr.Close()
            cnn.Close()
        End Using

        Return intTransactionTypeID

    End Function

    ''' <summary>
    ''' The same lookup as GetID, but without the insert: it returns 0 when no description contains
    ''' the text, leaving the caller to decide what to do.
    ''' </summary>
    Friend Shared Function GetIDNoInsert(ByVal strTransactionTypeDescription As String) As Integer

        ' The explicit 0 is the no-match result the caller tests for; the loop replaces it only
        ' when a row is read.
        Dim intTransactionTypeID As Integer = 0
        Dim dr As SqlClient.SqlDataReader
        Dim strSQL As String = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeDescription LIKE @TransactionTypeDescription)"

        Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cmd.Parameters.AddWithValue("@TransactionTypeDescription", strTransactionTypeDescription).Value = "%" & strTransactionTypeDescription & "%"

            dr = cmd.ExecuteReader
            While dr.Read
                intTransactionTypeID = CInt(dr(0))
            End While

            dr.Close()
            cnn.Close()
        End Using

        Return intTransactionTypeID

    End Function

End Class
