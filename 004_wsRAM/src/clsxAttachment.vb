Friend NotInheritable Class clsxAttachment

#Region " Shared Insert Methods "

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Function Insert( _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long) _
     As Long

        ' Runs the INSERT and the identity read as two commands on the one connection opened here.
        ' The read has to share that connection because @@Identity reports the last identity value
        ' generated in the current session, and a fresh connection would have no such value to
        ' report.
        Try

            ' AttachmentID is left out of the column list so the server assigns it; the
            ' explicit-ID overloads add it back and skip the read-back.
            Const strSQL As String = _
             "INSERT INTO [xAttachment] " & _
             "([AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentFileName, @AttachmentTypeID, @ContactID)"

            ' A new connection is built from the shared gConnectionString on every call, so this
            ' overload cannot take part in a caller's transaction; the transaction overload covers
            ' that case.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand( _
                 strSQL, _
                 scConnection)

                    ' NVarChar is added without a size, so SqlClient infers the length from the
                    ' string passed in. A Nothing file name leaves the parameter with no value,
                    ' which SqlClient reports as a missing parameter when the command runs, and
                    ' that error reaches the caller wrapped in the ApplicationException below.
                    scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                    ' Long maps onto BigInt, so the full 64-bit range of type and contact IDs is
                    ' sent unchanged.
                    scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                    ' The rows-affected count is not used; a row the server rejects, for example
                    ' through a constraint, surfaces as a SqlException that the general Catch
                    ' wraps.
                    scCommand.ExecuteNonQuery()

                End Using

                'Scope identity select command
                Using scCommand As New SqlClient.SqlCommand( _
                 "SELECT @@Identity", _
                 scConnection)

                    ' @@Identity comes back as a numeric value that CType narrows to Long, so a
                    ' new key of 1042 is returned as 1042. Assigning to the function name sets the
                    ' return value without leaving the Using blocks, so both disposals still run.
                    ' If the session produced no identity value, the scalar is DBNull and the cast
                    ' fails, which is reported through the wrapper below.
                    Insert = CType(scCommand.ExecuteScalar, Long)

                End Using

                ' The enclosing Using also disposes the connection, which closes it, on paths
                ' where an exception skips this line.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown untouched so the runtime and callers see the original
            ' exception type rather than a wrapped ApplicationException. This Catch must stay
            ' above the general one, because Visual Basic tries Catch clauses in order and the
            ' general clause would otherwise take it.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the method and table named in the message, and
            ' the SqlException or cast error is kept as InnerException for detail. A lost
            ' connection, for example, reads "clsxAttachment.Insert: Error inserting record to
            ' table "xAttachment": " followed by the server's own text.
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Sub Insert( _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Writes a row whose AttachmentID the caller chooses instead of letting the server number
        ' it, so nothing is read back and the Sub returns nothing.
        Try

            ' IDENTITY_INSERT is a per-session setting that SQL Server allows on only one table
            ' per session at a time. It is therefore switched on and back off within this single
            ' batch, on the same connection as the INSERT. Without the ON step the server refuses
            ' an explicit value for an identity column.
            Const strSQL As String = _
             "SET IDENTITY_INSERT [xAttachment] ON; INSERT INTO [xAttachment] " & _
             "([AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentID, @AttachmentFileName, @AttachmentTypeID, @ContactID); SET IDENTITY_INSERT [xAttachment] OFF"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand( _
                 strSQL, _
                 scConnection)

                    ' The key is bound as BigInt, matching the Long IDs used throughout this
                    ' class.
                    scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                    scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                    scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                    ' One ExecuteNonQuery call sends the whole ON, INSERT and OFF batch, so the
                    ' three statements run in that order in one session.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Function Insert( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long) _
     As Long

        ' Same two-command sequence as the self-connecting insert, but on a connection the caller
        ' owns. The connection must already be open, since ExecuteNonQuery and ExecuteScalar do
        ' not open it, and it is neither closed nor disposed here. If the connection has a pending
        ' local transaction, the transaction overload is needed, because SqlCommand refuses to run
        ' on such a connection without its Transaction set.
        Try

            Const strSQL As String = _
             "INSERT INTO [xAttachment] " & _
             "([AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentFileName, @AttachmentTypeID, @ContactID)"

            ' The command is disposed at End Using; the connection it used stays open for the
            ' identity read and for the caller.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                scCommand.ExecuteNonQuery()
            End Using

            ' Must follow the insert on the same connection. Any other statement that generates an
            ' identity value on this session in between would change what @@Identity reports.
            Using scCommand As New SqlClient.SqlCommand( _
             "SELECT @@Identity", _
             scConnection)

                ' Cast and return as in the self-connecting overload; a DBNull identity fails the
                ' cast and is reported through the wrapper.
                Insert = CType(scCommand.ExecuteScalar, Long)

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Sub Insert( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Inserts with a caller-chosen AttachmentID on the caller's open connection. Unlike the
        ' self-connecting explicit-ID overload, this SQL carries no IDENTITY_INSERT statements.
        ' Where AttachmentID is an identity column, the caller must therefore have switched
        ' IDENTITY_INSERT ON for xAttachment on this same connection beforehand, and switch it off
        ' afterwards.
        Try

            ' Same columns as the identity-assigning insert plus AttachmentID, whose value comes
            ' from the caller.
            Const strSQL As String = _
             "INSERT INTO [xAttachment] " & _
             "([AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentID, @AttachmentFileName, @AttachmentTypeID, @ContactID)"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                ' Nothing is read back because the caller already holds the key.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Function Insert( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long) _
     As Long

        ' Identity-returning insert inside the caller's transaction. Both commands carry
        ' stTransaction, which SqlCommand requires whenever the connection has a pending local
        ' transaction, and that transaction must have been begun on scConnection. The new row and
        ' the ID returned stay provisional until the caller commits; after a rollback the returned
        ' AttachmentID names no row.
        Try

            Const strSQL As String = _
             "INSERT INTO [xAttachment] " & _
             "([AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentFileName, @AttachmentTypeID, @ContactID)"

            ' Passing the transaction through the constructor sets SqlCommand.Transaction before
            ' the command executes.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                scCommand.ExecuteNonQuery()
            End Using

            ' The identity read joins the same transaction, so it runs in the same session as the
            ' uncommitted insert and sees the value that insert generated.
            Using scCommand As New SqlClient.SqlCommand( _
             "SELECT @@Identity", _
             scConnection, _
             stTransaction)

                ' A failure here leaves the inserted row inside the caller's transaction; the
                ' wrapper rethrows, and the caller decides whether to roll back.
                Insert = CType(scCommand.ExecuteScalar, Long)

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Inserts a record into the "xAttachment" table.</summary>
    Friend Shared Sub Insert( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Explicit-ID insert enlisted in the caller's transaction. As with the connection-only
        ' variant, the statement has no IDENTITY_INSERT switch, so that setting must already be on
        ' for xAttachment in this session when AttachmentID is an identity column.
        Try

            Const strSQL As String = _
             "INSERT INTO [xAttachment] " & _
             "([AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID]) " & _
             "VALUES " & _
             "(@AttachmentID, @AttachmentFileName, @AttachmentTypeID, @ContactID)"

            ' Enlisting in stTransaction means that a later rollback by the caller removes this
            ' row as well.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                ' An error here does not end the transaction; the caller receives the wrapped
                ' exception and must still roll back or commit.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Insert: " & _
             "Error inserting record to table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Shared Update Methods "

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Overwrites all three data columns of the row whose AttachmentID matches. No field can be
        ' left as it was through this overload, so a caller changing one column must pass the
        ' current values of the other two, or use the ParamArray overload.
        Try

            ' The key appears only in the WHERE clause, so AttachmentID itself never changes. An
            ' ID with no row matches nothing, and the statement still completes without error.
            Const strSQL As String = _
             "UPDATE [xAttachment] SET " & _
             "[AttachmentFileName] = @AttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID, [ContactID] = @ContactID " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' SqlClient binds parameters by name, so their order here need not follow
                    ' their order in the SQL text.
                    scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                    scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                    scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                    ' The affected-row count from ExecuteNonQuery is discarded, so callers cannot
                    ' tell an updated row from a missing one.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal lngAttachmentID As Long, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        ' Collects one "column = @parameter" assignment for each passed parameter, in the order
        ' given.
        Dim aslFields As New List(Of String)

        ' Updates only the columns named by the passed parameters and leaves the others untouched.
        ' Each parameter's name, without its leading '@', is used as the column name, so names
        ' must match xAttachment columns.
        Try

            ' At least one parameter is needed. With none, the SET list is empty and the server
            ' rejects "UPDATE [xAttachment] SET  WHERE ..." as a syntax error, which reaches the
            ' caller wrapped.
            For Each spParameter As SqlClient.SqlParameter In aspParams

                ' The '@' prefix is checked first because the name serves both as the SQL
                ' placeholder and, once stripped, as the column name. A name such as "ContactID"
                ' without it is refused before any SQL is built or any connection opened.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' TrimStart removes only leading '@' characters, so "@ContactID" becomes
                ' "[ContactID] = @ContactID". Any Value type is accepted here; SqlClient converts
                ' it when the command runs.
                aslFields.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            ' For parameters @AttachmentFileName and @ContactID the text becomes "UPDATE
            ' [xAttachment] SET [AttachmentFileName] = @AttachmentFileName, [ContactID] =
            ' @ContactID WHERE [AttachmentID] = @AttachmentID".
            strSQL = "UPDATE [xAttachment] SET " & String.Join(", ", aslFields.ToArray()) & " " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key parameter is supplied by this method from lngAttachmentID; the
                    ' caller's parameters name only the columns to set.
                    scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                    ' AddRange binds the caller's SqlParameter objects, so their declared types
                    ' and sizes, or SqlClient's inference from the value when none was set, decide
                    ' how each value is sent.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Full-row update on a connection the caller opened. The connection must be open and is
        ' left open afterwards; the transaction overload is needed instead if the connection has a
        ' pending transaction.
        Try

            Const strSQL As String = _
             "UPDATE [xAttachment] SET " & _
             "[AttachmentFileName] = @AttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID, [ContactID] = @ContactID " & _
             "WHERE [AttachmentID] = @AttachmentID"

            ' The command lives only for this call; the caller's connection outlives it.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                ' With no transaction attached, the update commits as soon as this statement
                ' completes.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        Dim aslFields As New List(Of String)

        ' Partial update on the caller's open connection, building the SET list from parameter
        ' names exactly as the self-connecting ParamArray overload does.
        Try

            ' Parameters are processed in the order given, and that order is kept in the SET list;
            ' each must carry a leading '@'.
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' Strips leading '@' to form the bracketed column, so "@AttachmentTypeID" yields
                ' "[AttachmentTypeID] = @AttachmentTypeID".
                aslFields.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            ' An empty parameter list yields an empty SET list and a server syntax error, reported
            ' through the wrapper below.
            strSQL = "UPDATE [xAttachment] SET " & String.Join(", ", aslFields.ToArray()) & " " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key parameter is added first in the collection, but SqlClient binds by name,
                ' so its position does not matter.
                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.AddRange(aspParams)

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long, _
     ByVal strAttachmentFileName As String, _
     ByVal lngAttachmentTypeID As Long, _
     ByVal lngContactID As Long)

        ' Full-row update enlisted in the caller's transaction; the change becomes permanent only
        ' when the caller commits and is undone by a rollback.
        Try

            Const strSQL As String = _
             "UPDATE [xAttachment] SET " & _
             "[AttachmentFileName] = @AttachmentFileName, [AttachmentTypeID] = @AttachmentTypeID, [ContactID] = @ContactID " & _
             "WHERE [AttachmentID] = @AttachmentID"

            ' Constructing with stTransaction is required when scConnection has a pending local
            ' transaction, and the transaction must have been begun on that same connection.
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.Add("@AttachmentFileName", SqlDbType.NVarChar).Value = strAttachmentFileName
                scCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Updates a record in the "xAttachment" table.</summary>
    Friend Shared Sub Update( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        Dim aslFields As New List(Of String)

        ' Partial update inside the caller's transaction, combining the name-to-column SET
        ' building of the ParamArray overloads with transaction enlistment.
        Try

            ' Each parameter must start with '@'; the first one that does not stops the method
            ' before any SQL runs, so nothing in the transaction is touched.
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' Parameters @AttachmentFileName and @AttachmentTypeID give the list
                ' "[AttachmentFileName] = @AttachmentFileName", "[AttachmentTypeID] =
                ' @AttachmentTypeID".
                aslFields.Add("[" & spParameter.ParameterName.TrimStart("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            ' The comma-joined list sits between SET and the key filter; a single parameter
            ' produces no comma at all.
            strSQL = "UPDATE [xAttachment] SET " & String.Join(", ", aslFields.ToArray()) & " " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                ' The key is bound as BigInt here, while the caller's parameters keep whatever
                ' types they were given.
                scCommand.Parameters.Add("@AttachmentID", SqlDbType.BigInt).Value = lngAttachmentID
                scCommand.Parameters.AddRange(aspParams)

                ' A failure leaves the transaction open for the caller to roll back; this method
                ' never commits or rolls back.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Update: " & _
             "Error updating record in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Shared GetDataRow Methods "

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow() _
     As DataRow

        ' Starts as Nothing so that an empty table returns Nothing rather than a row.
        Dim drRecord As DataRow = Nothing

        ' Loads the whole table and returns its first row. No ORDER BY is sent, so when several
        ' rows exist, the server decides which one comes first and callers cannot rely on which
        ' row they get.
        Try

            ' Columns are listed by name, so the returned row has exactly these four columns, in
            ' this order.
            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            ' Opened here and closed before returning, so the caller never sees this connection.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' SqlDataAdapter.Fill reads every row the query returns into the DataTable and
                    ' creates its columns from the result set.
                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As New DataTable("xAttachment")
                            scDataAdapter.Fill(dtTable)

                            ' Rows(0) is read only when Fill returned at least one row; on an
                            ' empty table the index would throw.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        ' Returned outside the Try, so the Nothing default reaches the caller when no row was
        ' found.
        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Returns the first row whose columns equal all the passed values. Each parameter
        ' contributes one equality test, so @ContactID = 7 together with @AttachmentTypeID = 2
        ' selects rows with ContactID 7 and AttachmentTypeID 2.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            ' With no parameters the loop adds nothing, no WHERE is appended, and the first row of
            ' the whole table is returned.
            For Each spParameter As SqlClient.SqlParameter In aspParams

                ' The '@' is required because the name is reused both as the placeholder and,
                ' stripped, as the column.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name, so "@ContactID" becomes
                ' "[ContactID] = @ContactID". A DBNull value still produces an "=" test, which
                ' under SQL Server's default ANSI_NULLS behaviour matches no rows.
                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            ' WHERE is appended only when there is at least one test, so an empty list leaves a
            ' plain SELECT.
            If aslFields.Count > 0 Then
                ' Join is the Visual Basic runtime function, taking the array first and the
                ' separator second. The tests are ANDed, so every one must hold; for the example
                ' above the text ends "WHERE [ContactID] = @ContactID AND [AttachmentTypeID] =
                ' @AttachmentTypeID".
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller's parameters supply the values for the placeholders built above;
                    ' names in the text and in the collection agree because both come from the
                    ' same ParameterName.
                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As New DataTable("xAttachment")
                            scDataAdapter.Fill(dtTable)

                            ' Only the first match is kept; any further matching rows are loaded
                            ' by Fill and then not returned.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Function GetDataRowLike( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Works like GetDataRow with parameters, but a string value is matched with LIKE, so the
        ' caller controls wildcards. @AttachmentFileName = "inv%" finds file names starting with
        ' "inv", while a plain "inv" behaves as an exact match. Non-string values still use "=".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' The choice depends on the .NET type of Value, not on the parameter's SqlDbType.
                ' A String value selects LIKE even if the parameter was declared as another type,
                ' and a Nothing or DBNull value falls to "=".
                If TypeOf spParameter.Value Is String Then
                    ' Characters such as '%', '_' and '[' in the value act as LIKE wildcards; to
                    ' match them literally, the caller must escape them in the value.
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    ' Numbers, dates and other non-string values are compared for equality.
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As New DataTable("xAttachment")
                            scDataAdapter.Fill(dtTable)

                            ' First match only; with wildcards several rows may match, and with no
                            ' ORDER BY the server's row order decides which one is returned.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal lngAttachmentID As Long) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Fetches the row with the given AttachmentID, or Nothing when none exists.
        Try

            ' The text can be a constant because its only variable part, the ID, is sent as a
            ' parameter.
            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the SQL type from the Long, which is BigInt, the same
                    ' type the insert and update methods declare explicitly.
                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As New DataTable("xAttachment")
                            scDataAdapter.Fill(dtTable)

                            ' An ID with no row leaves drRecord at Nothing, so callers must test
                            ' for Nothing before reading columns.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

#End Region

#Region " Shared GetDataTable Methods "

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable() _
     As DataTable

        ' Returns every row of xAttachment in a new DataTable named "xAttachment". The table is
        ' the function's return value and is not disposed here, so the caller owns it.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Created before Fill so the adapter adds columns and rows to it; an empty
                        ' result still comes back as a table with its four columns and zero rows.
                        GetDataTable = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTable)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String) _
     As DataTable

        ' Same as GetDataTable but ordered by the caller's ORDER BY text. Column names cannot be
        ' sent as SQL parameters, so the text is concatenated into the SQL after ValidateOrderBy
        ' has accepted it.
        Try

            ' Validation runs inside the Try, so a rejected sort text reaches the caller wrapped
            ' as "clsxAttachment.GetDataTable: Error retrieving data from table "xAttachment":
            ' Invalid sort expression: " followed by the text.
            ValidateOrderBy(strOrderBy)

            ' strOrderBy "ContactID, AttachmentFileName DESC" gives "... FROM [xAttachment] ORDER
            ' BY ContactID, AttachmentFileName DESC".
            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Returns all rows whose columns equal every passed parameter value, building the WHERE
        ' clause from parameter names as GetDataRow does but keeping every match instead of only
        ' the first.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            ' With no parameters there is no WHERE clause and the full table is returned.
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' "@AttachmentTypeID" becomes "[AttachmentTypeID] = @AttachmentTypeID".
                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                ' Tests are always joined with AND; this overload offers no way to OR conditions.
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' Parameter values travel separately from the SQL text; only their names are
                    ' written into it.
                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Zero matches still return a table with columns and no rows, never
                        ' Nothing.
                        GetDataTable = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTable)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Filtered and ordered read: the sort text is checked first, then the equality filter is
        ' built, and ORDER BY is appended last so the clauses come in the order SQL requires.
        Try

            ' Checking before any SQL is built means an invalid sort never opens a connection.
            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' "@ContactID" gives "[ContactID] = @ContactID", ANDed with the other tests.
                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' Appended after WHERE; with @ContactID and the sort "AttachmentID DESC" the tail
            ' reads "WHERE [ContactID] = @ContactID ORDER BY AttachmentID DESC".
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLike( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Returns all rows matching the parameters, with LIKE for string values and "=" for the
        ' rest. @AttachmentFileName "%.pdf" together with @ContactID 12 gives the file names
        ' ending in ".pdf" for contact 12.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' A String value selects LIKE by its runtime type; every other value, including
                ' Nothing, gets "=".
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            ' WHERE is added only when at least one test exists; otherwise the full table is
            ' returned.
            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableLike = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTableLike)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLikeSort( _
     ByVal strOrderBy As String, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Combines the LIKE filter with a validated ORDER BY, in the same sequence as
        ' GetDataTableSort: check the sort, build the tests, append WHERE, then ORDER BY.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' LIKE for String values, "=" for everything else.
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' Ordering applies after the LIKE filter; a sort of "AttachmentFileName" lists the
            ' wildcard matches by file name, following the column's collation.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableLikeSort = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTableLikeSort)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Returns a table holding the row with this AttachmentID, or an empty table with the four
        ' columns when there is none; unlike GetDataRow it never returns Nothing for a missing ID.
        Try

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    ' AddWithValue types the Long as BigInt.
                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTable = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTable)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Key lookup with a validated ORDER BY appended after the WHERE clause; the ordering
        ' applies only to the rows matching this one ID.
        Try

            ValidateOrderBy(strOrderBy)

            ' The space after the placeholder keeps "ORDER BY" apart from "@AttachmentID" when the
            ' strings are joined.
            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID " & _
             "ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("xAttachment")
                        scDataAdapter.Fill(GetDataTableSort)

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Shared GetDataSet Methods "

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet() _
     As DataSet

        ' Returns the whole table inside a new DataSet. Fill with the name "xAttachment" creates a
        ' DataTable of that name, so callers read it as Tables("xAttachment") or Tables(0).
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSet = New DataSet
                        ' The DataSet is new on every call, so its only table is the one this Fill
                        ' creates, holding just this query's rows.
                        scDataAdapter.Fill(GetDataSet, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String) _
     As DataSet

        ' DataSet form of GetDataTableSort: validated sort text, then Fill into a table named
        ' "xAttachment".
        Try

            ' A rejected sort is reported with the "clsxAttachment.GetDataSet:" prefix, wrapping
            ' the validator's own message.
            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        scDataAdapter.Fill(GetDataSetSort, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered rows returned in a DataSet, with the same name-to-column WHERE
        ' building as GetDataTable with parameters.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' Each "@Column" parameter adds "[Column] = @Column"; all tests are ANDed.
                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSet = New DataSet
                        ' With no matches, the "xAttachment" table in the DataSet still exists,
                        ' with its columns and no rows.
                        scDataAdapter.Fill(GetDataSet, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Filtered and ordered DataSet: the sort is validated first, the equality tests form the
        ' WHERE clause, and ORDER BY goes last.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' ORDER BY must follow WHERE, which is why it is appended only after the filter text
            ' is complete.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        scDataAdapter.Fill(GetDataSetSort, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLike( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' DataSet form of the LIKE search: string values match as patterns and other values must
        ' be equal.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' The .NET type of each value decides between LIKE and "=", as in the other Like
                ' methods.
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetLike = New DataSet
                        scDataAdapter.Fill(GetDataSetLike, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLikeSort( _
     ByVal strOrderBy As String, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search with a validated sort, returned as a DataSet whose single table is named
        ' "xAttachment".
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' Appended after the optional WHERE, so with no parameters the text is just the SELECT
            ' followed by ORDER BY.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetLikeSort = New DataSet
                        scDataAdapter.Fill(GetDataSetLikeSort, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Key lookup into a DataSet; a missing ID gives a DataSet whose "xAttachment" table has no
        ' rows.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSet = New DataSet
                        ' Fill names the new table "xAttachment", matching every other DataSet
                        ' method here, so callers can look it up by the same name.
                        scDataAdapter.Fill(GetDataSet, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Key lookup with a validated sort, returned as a DataSet.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID " & _
             "ORDER BY " & strOrderBy

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        scDataAdapter.Fill(GetDataSetSort, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Returns the same DataSet shape as GetDataSet for one AttachmentID; the visible
        ' difference is the "GetRecord" prefix in error messages.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetRecord = New DataSet
                        scDataAdapter.Fill(GetRecord, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered DataSet, built exactly like GetDataSet with parameters but reporting
        ' errors under "GetRecord".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' "@ContactID" becomes "[ContactID] = @ContactID", and all tests are ANDed.
                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetRecord = New DataSet
                        scDataAdapter.Fill(GetRecord, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecordLike( _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' DataSet form of the LIKE search, reporting errors under the "GetRecord" prefix.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' String values become LIKE patterns whose wildcards the caller supplies; all
                ' other values use "=".
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        GetRecordLike = New DataSet
                        scDataAdapter.Fill(GetRecordLike, "xAttachment")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Shared Methods Using External Connections"

#Region " Shared GetDataRow Methods "

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow( _
      ByVal scConnection As SqlClient.SqlConnection) _
      As DataRow

        Dim drRecord As DataRow = Nothing

        ' Reads through the caller's connection. SqlDataAdapter.Fill opens a closed connection for
        ' the read and closes it again, and leaves an already open one open, so this works either
        ' way; the connection is never disposed here.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            ' No transaction is attached, so this overload fails if the connection has a pending
            ' local transaction; the transaction overload covers that case.
            Using scCommand As New SqlClient.SqlCommand( _
              strSQL, _
              scConnection)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        ' First row only, in the server's unspecified order, or Nothing on an
                        ' empty table.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try


        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Equality-filtered first row on the caller's connection, with the WHERE clause built from
        ' parameter names as in the self-connecting overload.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            ' No parameters means no WHERE clause, and the first row of the whole table is
            ' returned.
            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                ' Values come from the caller's parameters, matched by name to the placeholders
                ' just built.
                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Function GetDataRowLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' LIKE search for one row on the caller's connection; string values are patterns, other
        ' values must be equal.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' A String value selects LIKE; a value of any other type, including Nothing, gets
                ' "=".
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Key lookup of one row on the caller's connection; returns Nothing when the ID has no
        ' row.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                ' BigInt is inferred from the Long value.
                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

#End Region

#Region " Shared GetDataTable Methods "

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection) _
     As DataTable

        ' Whole table through the caller's connection; Fill opens and closes a closed connection
        ' itself and leaves an open one open.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    ' Named "xAttachment" to match the tables returned by the other methods.
                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection) _
     As DataTable

        ' Ordered whole-table read on the caller's connection; in this signature the sort text
        ' comes before the connection.
        Try

            ' Validated before the SQL is built, so a bad sort never reaches the server.
            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Equality-filtered rows on the caller's connection; the tests are ANDed and an empty list
        ' returns the whole table.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                ' The caller's parameter names must match the placeholders built from them above.
                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Filtered and ordered rows on the caller's connection, with the sort text validated
        ' first.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' ORDER BY is appended after the optional WHERE clause.
            strSQL &= " ORDER BY " & strOrderBy

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' LIKE search on the caller's connection returning every match.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' The value's runtime type picks LIKE for strings and "=" otherwise.
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLikeSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' LIKE search with a validated sort on the caller's connection.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            ' For @AttachmentFileName "a%" and sort "AttachmentID" the tail reads "WHERE
            ' [AttachmentFileName] LIKE @AttachmentFileName ORDER BY AttachmentID".
            strSQL &= " ORDER BY " & strOrderBy

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Key lookup as a table on the caller's connection; a missing ID gives an empty table
        ' rather than Nothing.
        Try

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Key lookup with a validated sort on the caller's connection.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID " & _
             "ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Shared GetDataSet Methods "

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection) _
     As DataSet

        ' Whole table as a DataSet on the caller's connection, in a table named "xAttachment".
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    ' The DataSet is new, so it holds only what this Fill loads.
                    scDataAdapter.Fill(GetDataSet, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection) _
     As DataSet

        ' Ordered whole table as a DataSet on the caller's connection; the sort text is validated
        ' first.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    scDataAdapter.Fill(GetDataSetSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered DataSet on the caller's connection, built from parameter names.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    scDataAdapter.Fill(GetDataSet, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Filtered and ordered DataSet on the caller's connection: sort check, filter, then ORDER
        ' BY.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    scDataAdapter.Fill(GetDataSetSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search returning a DataSet on the caller's connection.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    scDataAdapter.Fill(GetDataSetLike, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLikeSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search with a validated sort, returned as a DataSet on the caller's connection.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    scDataAdapter.Fill(GetDataSetLikeSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Key lookup as a DataSet on the caller's connection; a missing ID gives an empty
        ' "xAttachment" table.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    scDataAdapter.Fill(GetDataSet, "xAttachment")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Key lookup with a validated sort as a DataSet on the caller's connection.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID " & _
             "ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    scDataAdapter.Fill(GetDataSetSort, "xAttachment")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Same result as GetDataSet for one ID on the caller's connection, reporting errors under
        ' "GetRecord".
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    scDataAdapter.Fill(GetRecord, "xAttachment")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered DataSet on the caller's connection, reporting errors under
        ' "GetRecord".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    scDataAdapter.Fill(GetRecord, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecordLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search as a DataSet on the caller's connection, reporting errors under "GetRecord".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    scDataAdapter.Fill(GetRecordLike, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Shared Methods with External Connections AND Transactions"

#Region " Shared GetDataRow Methods "

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Reads inside the caller's transaction, so it sees rows that transaction has inserted or
        ' changed but not yet committed. The transaction must belong to scConnection; SqlCommand
        ' rejects a command whose transaction differs from the connection's pending one.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            ' Attaching stTransaction is what lets this read run on a connection that has a
            ' pending local transaction.
            Using scCommand As New SqlClient.SqlCommand( _
              strSQL, _
              scConnection, _
              stTransaction)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try


        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Equality-filtered first row read within the caller's transaction, with the WHERE clause
        ' built from parameter names.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                ' The caller's parameters supply the values; the transaction only decides which
                ' uncommitted changes the read can see.
                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table.</summary>
    Friend Shared Function GetDataRowLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' LIKE search for one row within the caller's transaction.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                ' String values become LIKE patterns; other values are matched with "=".
                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

    ''' <summary>Returns a data row from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataRow( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long) _
     As DataRow

        Dim drRecord As DataRow = Nothing

        ' Key lookup of one row within the caller's transaction, so a row inserted earlier in the
        ' same transaction is found before commit.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As New DataTable("xAttachment")
                        scDataAdapter.Fill(dtTable)

                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataRow: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

        Return drRecord

    End Function

#End Region

#Region " Shared GetDataTable Methods "

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction) _
     As DataTable

        ' Whole table read within the caller's transaction, returned as a new DataTable named
        ' "xAttachment".
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction) _
     As DataTable

        ' Ordered whole-table read within the caller's transaction; the sort text is validated
        ' before the SQL is built.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Equality-filtered rows within the caller's transaction; an empty parameter list returns
        ' the whole table.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' Filtered and ordered rows within the caller's transaction: sort check first, then WHERE,
        ' then ORDER BY.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' LIKE search returning every match within the caller's transaction.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataTableLikeSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataTable

        ' LIKE search with a validated sort within the caller's transaction.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            'Scope select command
            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                'Scope data table
                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTable( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Key lookup as a table within the caller's transaction; a missing ID gives an empty
        ' table.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataTableSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long) _
     As DataTable

        ' Key lookup with a validated sort within the caller's transaction.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID " & _
             "ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("xAttachment")
                    scDataAdapter.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataTable: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Shared GetDataSet Methods "

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction) _
     As DataSet

        ' Whole table as a DataSet within the caller's transaction, in a table named
        ' "xAttachment".
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    scDataAdapter.Fill(GetDataSet, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction) _
     As DataSet

        ' Ordered whole table as a DataSet within the caller's transaction.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    scDataAdapter.Fill(GetDataSetSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered DataSet within the caller's transaction.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    scDataAdapter.Fill(GetDataSet, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Filtered and ordered DataSet within the caller's transaction, with the sort validated
        ' first.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
                strSQL, _
                scConnection, _
                stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    scDataAdapter.Fill(GetDataSetSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search as a DataSet within the caller's transaction.
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    scDataAdapter.Fill(GetDataSetLike, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetDataSetLikeSort( _
     ByVal strOrderBy As String, _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search with a validated sort as a DataSet within the caller's transaction.
        Try

            ValidateOrderBy(strOrderBy)

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    scDataAdapter.Fill(GetDataSetLikeSort, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetDataSet( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Key lookup as a DataSet within the caller's transaction.
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    scDataAdapter.Fill(GetDataSet, "xAttachment")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetDataSet: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table filtered by the primary key.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long) _
     As DataSet

        ' Same result as GetDataSet for one ID within the caller's transaction, reporting errors
        ' under "GetRecord".
        Try

            Const strSQL As String = _
             "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    scDataAdapter.Fill(GetRecord, "xAttachment")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecord( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' Equality-filtered DataSet within the caller's transaction, reporting errors under
        ' "GetRecord".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                 spParameter.ParameterName)
            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    scDataAdapter.Fill(GetRecord, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data set from the "xAttachment" table.</summary>
    Friend Shared Overloads Function GetRecordLike( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
     As DataSet

        ' LIKE search as a DataSet within the caller's transaction, reporting errors under
        ' "GetRecord".
        Try

            Dim strSQL As String
            Dim aslFields As New List(Of String)

            strSQL = "SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [ContactID] FROM [xAttachment]"

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & _
                     spParameter.ParameterName)
                Else
                    aslFields.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & _
                     spParameter.ParameterName)
                End If

            Next

            If aslFields.Count > 0 Then
                strSQL &= " WHERE " & Join(aslFields.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using scDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    scDataAdapter.Fill(GetRecordLike, "xAttachment")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.GetRecord: " & _
             "Error retrieving data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#End Region

#Region " Shared Delete Methods "


    ''' <summary>Deletes a record from the "xAttachment" table by the primary key.</summary>
    Friend Shared Sub Delete( _
     ByVal lngAttachmentID As Long)

        ' Deletes the row with the given AttachmentID on its own connection, so the deletion
        ' commits at once. A missing ID deletes nothing and raises no error.
        Try

            Const strSQL As String = _
             "DELETE FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                    ' The affected-row count is not checked; a row still referenced elsewhere
                    ' through a constraint makes the server raise a SqlException, wrapped below.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Delete: " & _
             "Error deleting data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Deletes a record from the "xAttachment" table by the primary key.</summary>
    Friend Shared Sub Delete( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal lngAttachmentID As Long)

        ' Delete on the caller's connection, which must already be open because ExecuteNonQuery
        ' does not open it; the connection stays open afterwards.
        Try

            Const strSQL As String = _
             "DELETE FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                ' With no transaction attached, the delete commits as soon as it completes.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Delete: " & _
             "Error deleting data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>Deletes a record from the "xAttachment" table by the primary key.</summary>
    Friend Shared Sub Delete( _
     ByVal scConnection As SqlClient.SqlConnection, _
     ByVal stTransaction As SqlClient.SqlTransaction, _
     ByVal lngAttachmentID As Long)

        ' Delete enlisted in the caller's transaction, so it can still be undone by a rollback;
        ' the transaction must belong to scConnection.
        Try

            Const strSQL As String = _
             "DELETE FROM [xAttachment] " & _
             "WHERE [AttachmentID] = @AttachmentID"

            Using scCommand As New SqlClient.SqlCommand( _
             strSQL, _
             scConnection, _
             stTransaction)

                scCommand.Parameters.AddWithValue("@AttachmentID", lngAttachmentID)

                ' An error leaves the transaction open; the caller decides whether to roll back.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.Delete: " & _
             "Error deleting data from table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region " Shared LookupFromTable Methods "

    ''' <summary>Returns a data row from the given data table.</summary>
    Friend Shared Overloads Function LookupDataRowFromTable( _
     ByVal dtTable As DataTable, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Holds filter clauses in DataTable.Select expression syntax rather than SQL; the
        ' SqlParameter objects serve only as name and value pairs and are never sent to a server.
        Dim aslParams As New List(Of String)

        ' Returns the first row of an in-memory DataTable whose columns equal every passed value,
        ' without any database access. Each value is turned into a literal of the matching
        ' expression type, and the clauses are ANDed into one Select filter.
        Try

            For Each spParameter As SqlClient.SqlParameter In aspParams

                ' The '@' is required so that Substring(1) yields the column name; a name without
                ' it is refused.
                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    ' Single quotes are doubled so the value stays one string literal: the value
                    ' "it's.txt" gives "AttachmentFileName = 'it''s.txt'". The column name is
                    ' written without brackets.
                    aslParams.Add(spParameter.ParameterName.Substring(1) & " = '" & _
                     CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParameter.Value Is Boolean Then
                    ' Concatenating a Boolean gives "True" or "False", so the clause reads, for
                    ' example, "Flag = 'True'".
                    aslParams.Add(spParameter.ParameterName.Substring(1) & " = '" & CBool(spParameter.Value) & "'")
                ElseIf TypeOf spParameter.Value Is Date Then
                    ' Date literals in Select expressions sit between '#' signs, and the invariant
                    ' culture's general format writes month before day, so the filter reads the
                    ' same on any machine culture.
                    aslParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                     spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    ' The invariant number format always uses '.' as the decimal separator, so
                    ' 12.5 becomes "Amount = 12.5" even where the current culture would write
                    ' "12,5". IsNumeric also accepts numeric strings, but strings are handled by
                    ' the first branch.
                    aslParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                     spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    ' Any other type, such as a Guid, is refused with its type and column named. A
                    ' Nothing value also ends here, and reading its type raises an exception that
                    ' the outer handler wraps.
                    Throw New ApplicationException( _
                     "Cannot select by data type '" & spParameter.Value.GetType.ToString & _
                     "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If

            Next

            ' With no parameters the joined filter is empty, and Select with an empty filter
            ' returns every row, so the first row of the table comes back.
            Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", aslParams.ToArray))

            ' Nothing is returned when no row matches.
            If drRows Is Nothing OrElse drRows.Length = 0 Then
                Return Nothing
            Else
                Return drRows(0)
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.LookupDataRowFromTable: " & _
             "Error filtering data in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>Returns a data table from the given data table.</summary>
    Friend Shared Overloads Function LookupDataTableFromTable( _
     ByVal dtTable As DataTable, _
     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim aslParams As New List(Of String)

        ' Returns a new table holding every row of dtTable whose columns equal all the passed
        ' values, using the same literal rules as LookupDataRowFromTable; dtTable itself is not
        ' changed.
        Try

            ' Clone copies the columns and constraints without rows, so the result keeps dtTable's
            ' structure even when nothing matches.
            LookupDataTableFromTable = dtTable.Clone()

            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not spParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                     "Parameter name missing leading '@'. " & _
                     "Parameter: " & spParameter.ParameterName)
                End If

                If TypeOf spParameter.Value Is String Then
                    aslParams.Add(spParameter.ParameterName.Substring(1) & " = '" & _
                     CStr(spParameter.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParameter.Value Is Boolean Then
                    aslParams.Add(spParameter.ParameterName.Substring(1) & " = '" & CBool(spParameter.Value) & "'")
                ElseIf TypeOf spParameter.Value Is Date Then
                    aslParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                     spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    aslParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                     spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    Throw New ApplicationException( _
                     "Cannot select by data type '" & spParameter.Value.GetType.ToString & _
                     "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If
            Next

            ' The same ANDed filter as the single-row lookup; with no parameters every row is
            ' selected and copied.
            Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", aslParams.ToArray))

            If drRows IsNot Nothing Then
                For Each drRow As DataRow In drRows
                    ' ImportRow copies each row's values and state into the clone; the selected
                    ' rows cannot be added directly because a DataRow belongs to one table only.
                    LookupDataTableFromTable.ImportRow(drRow)
                Next
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachment.LookupDataTableFromTable: " & _
             "Error filtering data in table ""xAttachment"": " & ex.Message, ex)
        End Try

    End Function

#End Region

    ''' <summary>Checks that a sort expression names only columns of the "xAttachment" table.</summary>
    Private Shared Sub ValidateOrderBy(ByVal strOrderBy As String)

        ' Each sort term may carry an optional "xAttachment." prefix, must name one of the four
        ' columns, with or without brackets, and may end in ASC or DESC, with spaces allowed
        ' around each part. The ^ and $ anchors force the whole term to match, so any extra text
        ' causes rejection.
        Const strTermPattern As String = _
         "^\s*(\[?xAttachment\]?\s*\.\s*)?\[?(AttachmentID|AttachmentFileName|AttachmentTypeID|ContactID)\]?(\s+(ASC|DESC))?\s*$"

        ' Terms are checked one by one after splitting on commas: "AttachmentFileName DESC,
        ' [ContactID]" gives two terms, and both pass. An empty string gives one empty term, which
        ' fails because a column name is required. Nothing makes Split throw, and the caller's Try
        ' wraps that exception.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' IgnoreCase accepts "contactid desc" as well as "ContactID DESC".
            If Not System.Text.RegularExpressions.Regex.IsMatch(strTerm, strTermPattern, _
             System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                ' The first bad term rejects the whole expression, and the full text is quoted in
                ' the message.
                Throw New ApplicationException( _
                 "Invalid sort expression: " & strOrderBy)
            End If
        Next

    End Sub

End Class
