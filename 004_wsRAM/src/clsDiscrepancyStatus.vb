''' <summary>
''' Shared data-access methods for the DiscrepancyStatus table. Each operation comes in up to three
''' forms: one opens its own connection from ApplicationVariables.gConnectionString, one runs on a
''' caller's connection, and one runs on a caller's connection and transaction. The caller forms
''' never close or commit anything. Every failure is rethrown as an ApplicationException naming the
''' class and method, except ThreadAbortException, which passes through as itself.
''' </summary>
Friend NotInheritable Class clsDiscrepancyStatus

#Region "Insert function & sub - Standard (without passing in a connection or transaction)"


    ''' <summary>
    ''' Adds a status with the given description and returns its new DiscrepancyStatusID. The
    ''' connection is opened here, so the row commits on its own and takes no part in any caller
    ''' transaction.
    ''' </summary>
    Friend Shared Function Insert(strDiscrepancyStatusDescription As String) As Long

        ' The Try also covers opening the connection, so a bad connection string or an unreachable
        ' server reaches the caller as the wrapped ApplicationException below, not as a raw
        ' SqlException.
        Try

            Dim strSQL As String
            ' DiscrepancyStatusID is left out of the column list so the server generates it; the
            ' new key is read back by a second command instead of being returned by this
            ' statement.
            strSQL = "INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusDescription)"

            ' Each call builds its own SqlConnection. SqlClient pools connections by default, so
            ' this usually borrows an existing physical connection. The Using block disposes it
            ' even when a command throws.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection must stay open across both command blocks below, because the
                ' identity read-back only sees this INSERT when it runs in the same session.
                scConnection.Open()

                ' Each command has its own Using, so this one is disposed before the read-back
                ' command is created. Neither command has a transaction, so the INSERT commits as
                ' soon as it completes.
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' No size is given, so SqlClient sizes the parameter from the value. A Nothing
                    ' description leaves the value unset, and the server reports the parameter as
                    ' not supplied; DBNull.Value sends NULL instead.
                    scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                    ' The affected-row count is not checked. If the server rejects the row,
                    ' ExecuteNonQuery throws and the read-back never runs, so a key is returned
                    ' only after a completed INSERT.
                    scCommand.ExecuteNonQuery()
                End Using

                ' @@Identity is kept per connection, so this must run on the same open connection
                ' as the INSERT. It returns the last identity value generated on this connection,
                ' in any scope.
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' ExecuteScalar yields @@Identity as a Decimal, and CLng narrows it to Long.
                    ' When no identity was generated the value is DBNull, CLng throws, and the
                    ' handler below wraps the error.
                    Insert = CLng(scCommand.ExecuteScalar)
                End Using

                ' Close hands the connection back to the pool at once on the success path; when an
                ' exception skips this line, End Using closes it instead.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' This handler comes before the general one, so a thread abort is rethrown as itself
            ' and not wrapped.
            Throw

        Catch ex As Exception

            ' The message names the class, method and table, and the original error stays as
            ' InnerException.
            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a row under a key the caller chooses. Nothing is read back, because the caller
    ''' already holds the key.
    ''' </summary>
    Friend Shared Sub Insert(lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' As in the generated-key Insert, opening the connection sits inside the Try, so
        ' connection failures also arrive wrapped.
        Try

            Dim strSQL As String
            ' The three statements travel as one batch on one connection because IDENTITY_INSERT
            ' is a session setting, and the server accepts an explicit value for an identity
            ' column only while it is ON. SQL Server allows it ON for just one table per session
            ' at a time, which is why the batch turns it OFF again. Example: with ID 40 the row is
            ' stored under 40, and if 40 is above the current identity value, later generated keys
            ' continue after 40.
            strSQL = "SET IDENTITY_INSERT [DiscrepancyStatus] ON; INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusID], [DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusID, @DiscrepancyStatusDescription); SET IDENTITY_INSERT [DiscrepancyStatus] OFF"

            ' With its own connection and no transaction, the batch is committed as soon as
            ' ExecuteNonQuery returns.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' BigInt matches the Long key.
                    scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    ' Parameters bind by name, so the order in which they are added need not
                    ' follow the order of the placeholders in the SQL text.
                    scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                    ' One ExecuteNonQuery runs all three statements of the batch. If the server
                    ' rejects the INSERT, the call throws and the handler below wraps the error.
                    scCommand.ExecuteNonQuery()
                End Using

                ' This returns the connection to the pool on the success path; End Using covers
                ' the failure path.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' A bare Throw keeps the abort's own stack trace. The runtime would raise a
            ' ThreadAbortException again at the end of the Catch block in any case.
            Throw

        Catch ex As Exception

            ' Every Insert overload uses this same message text, so the wrapped error names the
            ' method but not which overload raised it.
            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Insert function & sub - Passing in a connection, no transaction"


    ''' <summary>
    ''' Uses the caller's scConnection, which must already be open because ExecuteNonQuery does not
    ''' open it, and leaves it open. It must carry no active transaction: SqlClient refuses a
    ''' command with no Transaction set while one is pending. Use the transaction overload in that
    ''' case.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, strDiscrepancyStatusDescription As String) As Long

        ' The connection belongs to the caller, so nothing in this method opens, closes or
        ' disposes it. After a failure it is left in whatever state the failed command left it.
        Try

            Dim strSQL As String
            ' This is the same statement as in the own-connection Insert; the server picks the
            ' key.
            strSQL = "INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusDescription)"

            ' The two-argument constructor leaves the command's Transaction unset, which is why
            ' this overload needs a connection with no transaction pending.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' On a connection that is not open, ExecuteNonQuery throws
                ' InvalidOperationException, and the caller receives it wrapped. With no
                ' transaction attached, the row commits as soon as this call returns.
                scCommand.ExecuteNonQuery()
            End Using

            ' Runs on the same connection as the INSERT, which @@Identity needs in order to report
            ' this row's key.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' Example: if an earlier insert on this same connection produced 7 and this INSERT
                ' produces 8, @@Identity now holds 8, because each identity-generating insert on
                ' the connection overwrites it.
                Insert = CLng(scCommand.ExecuteScalar)
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The caller's connection stays open after this wrap; closing it on error is up to the
            ' caller.
            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen key on the caller's open connection, which has no active
    ''' transaction. Nothing is read back.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' Nothing is read back, so the method is a single command inside the Try.
        Try

            Dim strSQL As String
            ' The text sets no session options, so it runs under whatever settings the caller's
            ' connection already holds, IDENTITY_INSERT included.
            strSQL = "INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusID], [DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusID, @DiscrepancyStatusDescription)"

            ' No transaction is attached, so the connection must have none pending. The row is
            ' committed when the command finishes.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' The caller's connection must already be open here, because ExecuteNonQuery does
                ' not open it.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Insert function & sub - Passing in a connection & a transaction"


    ''' <summary>
    ''' Both commands join stTransaction, which must belong to scConnection. The row stays
    ''' uncommitted until the caller commits. After a rollback, the returned ID names a row that no
    ''' longer exists.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, strDiscrepancyStatusDescription As String) As Long

        ' The Try wraps both commands, so a failure in either one comes back as a single
        ' ApplicationException. The method never calls Commit or Rollback; what happens to
        ' stTransaction after an error is the caller's decision.
        Try

            Dim strSQL As String
            ' This is the same generated-key statement as in the other overloads.
            strSQL = "INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusDescription)"

            ' The three-argument constructor enlists the command in stTransaction. If that
            ' transaction belongs to another connection or has already finished, SqlClient throws
            ' when the command runs, and the error is wrapped below.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' Until the caller commits, the new row exists only inside stTransaction. Whether
                ' other sessions wait for it or skip it depends on their isolation level.
                scCommand.ExecuteNonQuery()
            End Using

            ' The SELECT must carry the transaction too, because SqlClient refuses any command on
            ' this connection that is not enlisted in its active transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The key is returned before any commit. Identity values are not handed back on
                ' rollback: if a rolled-back insert received 12, the next committed insert
                ' receives 13, and 12 stays unused.
                Insert = CLng(scCommand.ExecuteScalar)
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen key inside stTransaction, which must belong to scConnection.
    ''' The row exists only once the caller commits.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' Only one command runs here, and it is enlisted in the caller's transaction.
        Try

            Dim strSQL As String
            ' As in the caller-connection version, the statement carries no SET IDENTITY_INSERT,
            ' so the session state of scConnection decides whether the explicit key is accepted.
            strSQL = "INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusID], [DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusID, @DiscrepancyStatusDescription)"

            ' The command is enlisted in stTransaction, which must be an active transaction of
            ' scConnection.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' The new row is visible to later commands in the same transaction, such as the
                ' transaction overload of GetDataRow by ID, before anything is committed.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Insert: Error inserting record to table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Update subs"

    ''' <summary>
    ''' Replaces the description of the row with lngDiscrepancyStatusID, on a connection opened
    ''' here. The affected-row count is discarded, so an ID with no row changes nothing and raises
    ''' no error.
    ''' </summary>
    Friend Shared Sub Update(lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' Opening the connection is inside the Try, so connection errors also arrive wrapped as
        ' Update errors.
        Try

            Dim strSQL As String
            ' Only DiscrepancyStatusDescription is written; this statement never changes the key
            ' used in the WHERE clause.
            strSQL = "UPDATE [DiscrepancyStatus] SET [DiscrepancyStatusDescription] = @DiscrepancyStatusDescription WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' With its own connection and no transaction, the change is committed as soon as the
            ' command completes.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                    ' Every row whose DiscrepancyStatusID equals the key receives the new
                    ' description. With no such row, the statement still succeeds.
                    scCommand.ExecuteNonQuery()
                End Using

                ' This returns the connection to the pool on success; End Using handles the error
                ' path.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The inner message is appended after the table name. Example: a timeout reads
            ' "clsDiscrepancyStatus.Update: Error updating record in table "DiscrepancyStatus": "
            ' followed by the SqlClient timeout text.
            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

    Friend Shared Sub Update(lngDiscrepancyStatusID As Long, ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        ' This list holds one "[column] = @name" fragment per parameter, in the order the
        ' parameters were passed.
        Dim strUpdate As New Generic.List(Of String)

        ' The declarations above cannot fail, so they sit outside the Try; everything from the
        ' name checks onward is wrapped.
        Try

            ' A Nothing entry in the array fails at ParameterName and is wrapped by the handler
            ' below.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, before any connection opens, so the caller
                    ' receives it wrapped by the handler below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@' to form the column name. The placeholder
                ' keeps the name as given, and values travel only as parameters.
                strUpdate.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the SET list is empty and the statement does not parse. The
            ' server error comes back wrapped.
            strSQL = "UPDATE [DiscrepancyStatus] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The connection is opened only after the SQL text is built, so a bad parameter name
            ' fails without a round trip to the server.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                ' No transaction is attached, so this update commits on its own.
                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key comes from lngDiscrepancyStatusID; the list supplies only the values
                    ' to set.
                    scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                    ' AddRange attaches the caller's SqlParameter objects to this command.
                    ' SqlClient refuses a parameter that another collection already holds, so each
                    ' call needs fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)
                    ' Example: @DiscrepancyStatusDescription = Closed with key 5 sends "UPDATE
                    ' [DiscrepancyStatus] SET [DiscrepancyStatusDescription] =
                    ' @DiscrepancyStatusDescription WHERE [DiscrepancyStatusID] =
                    ' @DiscrepancyStatusID", with both values bound as parameters.
                    scCommand.ExecuteNonQuery()
                End Using

                ' This runs only when the update succeeded; on failure End Using releases the
                ' connection.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Example: a parameter named Description, with no '@', produces
            ' "clsDiscrepancyStatus.Update: Error updating record in table "DiscrepancyStatus":
            ' Parameter name missing leading '@'. Parameter: Description".
            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the description on the caller's open connection, which has no active transaction.
    ''' An unknown ID changes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' Only the command is created here; the connection's lifetime stays with the caller.
        Try

            Dim strSQL As String
            ' This is the same statement as in the own-connection description update.
            strSQL = "UPDATE [DiscrepancyStatus] SET [DiscrepancyStatusDescription] = @DiscrepancyStatusDescription WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' No transaction is attached, so the change commits as the command finishes. The
            ' caller's connection must be open and must have no transaction pending.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' A closed connection makes ExecuteNonQuery throw InvalidOperationException, which
                ' is wrapped below. The affected-row count is dropped.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Performs the same column-by-parameter update as the own-connection version, on the caller's
    ''' open connection with no active transaction. The same rules apply: a leading '@', at least
    ''' one parameter, and fresh parameter objects.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, lngDiscrepancyStatusID As Long, ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        Dim strUpdate As New Generic.List(Of String)

        Try

            ' Names are checked and fragments built in one pass. A bad name stops the loop before
            ' anything has been sent over the caller's connection.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from the parameter names, so a misspelled name reaches the
                ' server as an unknown column, fails there, and is wrapped below.
                strUpdate.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The key condition is fixed; the caller's parameters only shape the SET list.
            strSQL = "UPDATE [DiscrepancyStatus] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.AddRange(aspParams)
                ' This runs on the caller's open connection and commits at once, because no
                ' transaction is attached.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The caller's connection is left open after the wrap.
            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the description inside stTransaction. The change stays visible only to that
    ''' transaction until the caller commits.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, lngDiscrepancyStatusID As Long, strDiscrepancyStatusDescription As String)

        ' Only the command runs inside the Try; stTransaction is never committed or rolled back
        ' here.
        Try

            Dim strSQL As String
            strSQL = "UPDATE [DiscrepancyStatus] SET [DiscrepancyStatusDescription] = @DiscrepancyStatusDescription WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The command is enlisted in stTransaction. The new description is visible to later
            ' commands in this transaction, and to other sessions only after the caller commits.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.Add("@DiscrepancyStatusDescription", SqlDbType.NVarChar).Value = strDiscrepancyStatusDescription
                ' A key with no row changes nothing and is not reported, as in the other
                ' description updates.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' After this wrapped error the caller decides whether to roll back; this method does
            ' not touch stTransaction.
            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Performs the column-by-parameter update inside stTransaction. It keeps the same naming
    ''' rules, empty-list failure and fresh-parameter requirement as the other versions.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, lngDiscrepancyStatusID As Long, ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        Dim strUpdate As New Generic.List(Of String)

        Try

            ' Each parameter is checked and turned into a fragment in one pass; a bad name stops
            ' the loop before the command is built.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: @DiscrepancyStatusDescription gives the fragment
                ' "[DiscrepancyStatusDescription] = @DiscrepancyStatusDescription".
                strUpdate.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The fragments are joined with a comma and a space, in the order the parameters were
            ' passed, to form the SET list.
            strSQL = "UPDATE [DiscrepancyStatus] SET " & String.Join(", ", strUpdate.ToArray) & " WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The three-argument constructor enlists the update in stTransaction, so it stays
            ' uncommitted until the caller commits.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@DiscrepancyStatusID", SqlDbType.BigInt).Value = lngDiscrepancyStatusID
                scCommand.Parameters.AddRange(aspParams)
                ' The affected-row count is dropped, so an unknown key is not reported.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Update: Error updating record in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "GetDataRow function"


    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. There is no
    ''' ORDER BY, so the server decides which row comes first.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        ' The return value starts as Nothing, so when the table is empty the method leaves the Try
        ' without assigning anything else.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            ' There is no WHERE clause, so every row of the table is read.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    ' The adapter uses scCommand as its SelectCommand. Fill finds the connection
                    ' already open and leaves it open for the Close below.
                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        ' Disposing the DataTable does not clear its rows, so the returned row
                        ' stays readable after End Using.
                        Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                            ' Fill loads every row of the table into dtTable even though only the
                            ' first is kept, so a large table is read in full.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Rows loaded by Fill are marked Unchanged, because the adapter
                                ' accepts changes during a fill by default.
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using

                    End Using

                End Using

                ' Close runs only after the row has been taken from dtTable; the row stays usable
                ' after the connection is released.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Every GetDataRow overload wraps with this same message text.
            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns the first row whose columns equal every parameter, on a connection opened here, or
    ''' Nothing when no row matches. Called with no arguments, GetDataRow() binds to the
    ''' parameterless overload, because Visual Basic prefers a call that needs no ParamArray
    ''' expansion. An explicit empty array reaches this one and reads every row.
    ''' </summary>
    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' The function returns Nothing unless Fill yields at least one row.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            ' This is the base query; a WHERE clause is added only when parameters were passed.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and contributes one equality fragment.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends to form the column name, and the parameter name
                ' stays as the placeholder.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With an empty parameter list no WHERE is added, and the query reads the whole table,
            ' just like the parameterless overload.
            If strWhere.Count > 0 Then
                ' Join is the Visual Basic string function, so every condition must hold. A DBNull
                ' value compared with = matches no NULL column under the default ANSI_NULLS
                ' setting.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The connection opens only after the text is built, so a bad parameter name costs no
            ' connection.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    ' These are the caller's parameter objects, and one can belong to only one
                    ' command, so each call needs new ones.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                            ' Example: @DiscrepancyStatusDescription = Open sends "... WHERE
                            ' [DiscrepancyStatusDescription] = @DiscrepancyStatusDescription", and
                            ' Fill returns every row with exactly that description.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' If several rows match, the first row the server sends is
                                ' returned and the rest are dropped.
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using

                    End Using

                End Using

                ' This releases the connection after the row has been captured.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' String values are compared with LIKE, so the caller supplies any wildcards. "Op%" matches
    ''' descriptions that start with Op, and a value with no % or _ acts as equality. Values of any
    ''' other type, DBNull included, use =. The first matching row is returned, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' The function returns Nothing unless the filtered query returns a row.
        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            ' This is the base query; the LIKE or = conditions follow only when parameters exist.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked for its '@' and then given LIKE or =, depending on its
            ' value.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice follows the .NET type of Value, not the parameter's SqlDbType, so a
                ' number passed as a string still uses LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Example: a String value of 1% against DiscrepancyStatusID matches IDs 1, 10,
                    ' 15 and so on, because the server converts the number to text for LIKE.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A parameter whose Value is Nothing also lands here; the server then reports
                    ' that parameter as not supplied, and the error comes back wrapped.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' Every fragment must hold, so a LIKE on the description combined with an = on the
                ' ID returns only the rows that satisfy both.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    ' These are the caller's parameter objects; the LIKE patterns travel as
                    ' values, so wildcards in them are never parsed as SQL text.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first match the server returns is kept.
                                GetDataRowLike = dtTable.Rows(0)
                            End If
                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up one row by key. AddWithValue infers BigInt from the Long, and the result is Nothing
    ''' when no row has that ID.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngDiscrepancyStatusID As Long) As DataRow

        ' The function returns Nothing unless a row with this key exists.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            ' This is a key lookup, so only the rows with this ID can come back.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                            ' With the key filter, dtTable receives no rows when the ID has none.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' The row is taken before the DataTable's Using ends.
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using

                    End Using

                End Using

                ' This releases the connection once the lookup is done.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataTable function"


    ''' <summary>
    ''' Returns every row in a new table named "DiscrepancyStatus", or an empty table when there are
    ''' none. The caller owns the returned table.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        ' The return value is assigned only inside the Using blocks; on any failure the wrapped
        ' exception leaves the method instead.
        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        ' A new DataTable named "DiscrepancyStatus" is created on each call,
                        ' before Fill, so the caller receives a table even when the result is
                        ' empty.
                        GetDataTable = New DataTable("DiscrepancyStatus")
                        ' Fill adds one column for each selected field and one row for each
                        ' record. With no records, the table has its two columns and no rows.
                        sdaAdapter.Fill(GetDataTable)

                    End Using

                End Using

                ' The connection is released here; the filled DataTable does not depend on it.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row in the order strOrderBy gives, for example "DiscrepancyStatusDescription
    ''' DESC". The sort list is checked before any SQL is built.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable

        Try

            ' The check runs before any connection is opened, so an invalid sort list fails
            ' without a round trip, and its ApplicationException is wrapped by the handler below
            ' like any other error.
            CheckOrderBy(strOrderBy)

            ' Example: "DiscrepancyStatusDescription DESC" yields "SELECT [DiscrepancyStatusID],
            ' [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY
            ' DiscrepancyStatusDescription DESC".
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("DiscrepancyStatus")
                        ' Fill keeps the order the server sends, so the rows in the table follow
                        ' strOrderBy.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns the rows matching every parameter exactly, with the same naming rules as GetDataRow.
    ''' With no parameters it returns all rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' The parameter checks and the query both run inside the Try, so a bad name and a server
        ' error reach the caller the same way.
        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter contributes one equality condition, in the order passed.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every fragment puts the column name in brackets, so the name reaches the server
                ' as one identifier.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters this clause is skipped, and the result holds every row.
            If strWhere.Count > 0 Then
                ' Example with two parameters: "WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID
                ' AND [DiscrepancyStatusDescription] = @DiscrepancyStatusDescription".
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTable = New DataTable("DiscrepancyStatus")
                        ' With no match, the returned table has its columns and zero rows.
                        sdaAdapter.Fill(GetDataTable)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and then sorts. strOrderBy is checked before the parameters
    ''' are read.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' strOrderBy is checked before the parameter loop, so a bad sort list is reported even
            ' when a parameter name is also wrong.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' These equality fragments are the same as in the unsorted GetDataTable.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters, only the ORDER BY is added, so every row comes back sorted.
            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended last because SQL requires it after the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("DiscrepancyStatus")
                        ' The rows arrive filtered and in strOrderBy order.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies LIKE to string values and = to everything else, as in GetDataRowLike, and returns
    ''' every match.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' As in the exact-match versions, the checks and the query share one Try.
        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice is made per parameter, so one call can mix LIKE and = conditions.
                If TypeOf spParam.Value Is String Then
                    ' Example: an underscore matches exactly one character, so the value O_en
                    ' matches the description Open.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A Long or Integer value lands here and is compared exactly, with no
                    ' wildcards applied.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' All conditions are joined with AND, so each row must satisfy every pattern and
                ' every equality.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableLike = New DataTable("DiscrepancyStatus")
                        ' The returned table holds every matching row, in the server's order.
                        sdaAdapter.Fill(GetDataTableLike)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and then sorts. strOrderBy is checked first, and ORDER BY is added
    ''' after any WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' The sort list is validated before the filter is built or any connection is opened.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    ' String values use LIKE here as in GetDataTableLike; the caller supplies any
                    ' % or _.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values that are not strings keep an exact comparison.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' WHERE is added before ORDER BY, the only order SQL accepts.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' Example: strOrderBy "DiscrepancyStatusID" with one string parameter gives "... WHERE
            ' [DiscrepancyStatusDescription] LIKE @DiscrepancyStatusDescription ORDER BY
            ' DiscrepancyStatusID".
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableLikeSort = New DataTable("DiscrepancyStatus")
                        ' The table receives the matches in strOrderBy order.
                        sdaAdapter.Fill(GetDataTableLikeSort)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row with that ID as a table: empty when none matches, and the DataTable form
    ''' lets callers bind it directly.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            Dim strSQL As String
            ' The key arrives as a parameter, never as text in the SQL.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue types the parameter from the Long as BigInt.
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        ' A new table is created for each call, so an empty result is a table with
                        ' no rows, not Nothing.
                        GetDataTable = New DataTable("DiscrepancyStatus")
                        ' Fill adds the row with this ID, if there is one.
                        sdaAdapter.Fill(GetDataTable)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Filters to one ID and still sorts by the checked strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            ' The sort list is checked before the key query is built.
            CheckOrderBy(strOrderBy)

            ' The WHERE on the key and the ORDER BY share one literal, with strOrderBy appended
            ' after the validation above.
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is bound the same way as in the unsorted lookup.
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataTableSort = New DataTable("DiscrepancyStatus")
                        ' The table holds only the rows with this key, in strOrderBy order.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataSet function"


    ''' <summary>
    ''' Fill adds a table named "DiscrepancyStatus", so callers read the rows through
    ''' ds.Tables("DiscrepancyStatus").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        ' Each call returns a new DataSet; the Fill below adds the table to it.
                        GetDataSet = New DataSet
                        ' Fill creates the table named by its second argument, so the DataSet
                        ' holds that one table, and an empty result still gives the table with its
                        ' columns.
                        sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                    End Using

                End Using

                ' The DataSet is complete here and does not need the connection.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns every row, sorted by the checked strOrderBy, in a DataSet table named
    ''' "DiscrepancyStatus".
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet

        Try

            ' An invalid sort list stops the method before a connection is opened.
            CheckOrderBy(strOrderBy)

            ' The validated strOrderBy is appended as given.
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        ' The DataSet table's rows follow strOrderBy.
                        sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match parameter filter; the result sits in table "DiscrepancyStatus" of a
    ''' new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and becomes one equality condition.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name and the value stays in the
                ' parameter.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the query returns every row.
            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSet = New DataSet
                        ' The result sits in ds.Tables("DiscrepancyStatus").
                        sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and the checked sort, with ORDER BY after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is checked first, before the filter is built.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' These are the same exact-match fragments as in GetDataSet with parameters.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended after any WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        ' The filtered rows arrive in strOrderBy order.
                        sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter for string values and = for the rest, and returns a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value switches that one condition to LIKE; the other conditions are
                ' unaffected.
                If TypeOf spParam.Value Is String Then
                    ' Example: the value Op% matches descriptions that begin with Op.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' All other value types compare with =.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' The conditions are joined with AND, so every one of them must hold.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetLike = New DataSet
                        ' The result sits in table "DiscrepancyStatus" of the new DataSet.
                        sdaAdapter.Fill(GetDataSetLike, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and the checked sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is validated before the LIKE filter is built.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice between LIKE and = follows each parameter's Value type, as in
                ' GetDataSetLike.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetLikeSort = New DataSet
                        ' The matches arrive in strOrderBy order.
                        sdaAdapter.Fill(GetDataSetLikeSort, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row with that ID in table "DiscrepancyStatus" of a new DataSet. The table is
    ''' empty when the ID has no row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The Long key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSet = New DataSet
                        ' An ID with no row leaves table "DiscrepancyStatus" empty but present.
                        sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Filters to one ID and sorts by the checked strOrderBy, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            ' The sort list is checked before the key query is built.
            CheckOrderBy(strOrderBy)

            ' The key filter and the validated sort are combined in one statement.
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ORDER BY " & strOrderBy

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetDataSetSort = New DataSet
                        ' The result sits in table "DiscrepancyStatus".
                        sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetRecord function"


    ''' <summary>
    ''' Builds the same query and DataSet shape as GetDataSet by ID.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key travels as a BigInt parameter.
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetRecord = New DataSet
                        ' The DataSet has the same shape as the one GetDataSet returns for an ID:
                        ' one table named "DiscrepancyStatus".
                        sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The wrapped message names GetRecord, not GetDataSet.
            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Builds the same exact-match filter as GetDataSet with parameters. No parameters returns
    ''' every row.
    ''' </summary>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and becomes one equality condition.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name without its '@'.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                ' With no parameters the DataSet receives every row.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetRecord = New DataSet
                        ' The matches land in table "DiscrepancyStatus".
                        sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same LIKE filter as GetDataSetLike.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values take LIKE and others take =, the same rule as GetDataSetLike.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' All conditions are combined with AND.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                        GetRecordLike = New DataSet
                        ' The matches land in table "DiscrepancyStatus".
                        sdaAdapter.Fill(GetRecordLike, "DiscrepancyStatus")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataRow function"


    ''' <summary>
    ''' Runs on the caller's connection and is not enlisted in any transaction. Fill opens a closed
    ''' connection for the call and closes it again, and leaves an open one open. The connection
    ''' must carry no active transaction. Returns the first row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        ' The return value starts as Nothing, so an empty table yields Nothing.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' No transaction is attached. If scConnection has a transaction pending, SqlClient
            ' rejects the command, and the error comes back wrapped.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' Fill reads every row, even though only the first is returned.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The first row the server sends is returned.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter on the caller's connection. Returns the first match, or
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and gives one equality condition.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                ' This clause is added only when parameters exist; otherwise the whole table is
                ' read.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The command runs on the caller's connection without a transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' Fill opens a closed connection for this call only; an open one stays
                        ' open.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' If several rows match, only the first is returned.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter on the caller's connection. Returns the first match, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice between LIKE and = follows the .NET type of the value.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' The conditions are joined with AND.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The caller's connection is used as is, with no transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' A closed connection is opened and closed again by Fill for this read.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up one row by key on the caller's connection. Returns Nothing when the ID has no row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            ' This is a key lookup with the ID as a parameter.
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Long is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' Fill reads the matching rows into dtTable.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The row returned is the first match; an ID with no row leaves the
                            ' result Nothing.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataTable function"


    ''' <summary>
    ''' Returns all rows through the caller's connection, which Fill opens itself only if it is
    ''' closed.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' The command uses the caller's connection without a transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    ' A new table is created on each call, so the caller owns the result.
                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' Fill leaves the connection in the state it found it.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows sorted, through the caller's connection. strOrderBy comes first and is
    ''' checked before use.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try

            ' The sort list is validated before the command is built.
            CheckOrderBy(strOrderBy)

            ' The validated strOrderBy is appended unchanged.
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            ' The caller's connection is used with no transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' Rows arrive in strOrderBy order.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter through the caller's connection. No parameters returns every
    ''' row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and becomes one equality condition.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                ' With no parameters, no WHERE clause is added.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' The matches land in a new DataTable.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and the checked sort through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' These are the same exact-match fragments as the unsorted version.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY comes after WHERE.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' The filtered rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The value's .NET type picks LIKE or =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' The conditions are joined with AND.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableLike = New DataTable("DiscrepancyStatus")
                    ' The matches land in a new table.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and the checked sort through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE or = choice is made per parameter.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows any WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableLikeSort = New DataTable("DiscrepancyStatus")
                    ' The matches arrive in strOrderBy order.
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row for one ID as a table through the caller's connection; the table is empty
    ''' when none matches.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Long key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' The table is empty when the ID has no row.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Filters to one ID with the checked sort, through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            ' The key filter and the sort are combined in one literal.
            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' The rows for this key arrive in strOrderBy order.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataSet function"


    ''' <summary>
    ''' Returns all rows in DataSet table "DiscrepancyStatus", through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' No transaction is attached to this command.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' Fill adds table "DiscrepancyStatus" to the new DataSet.
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows sorted by the checked strOrderBy, as a DataSet, through the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    ' The rows arrive sorted in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter and returns a DataSet, through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The equality fragment takes its column name from the parameter name.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                ' The conditions are joined with AND; with no parameters, every row is read.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' The result sits in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and the checked sort, as a DataSet, through the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    ' The filtered rows arrive sorted.
                    sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and returns a DataSet, through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE or = choice follows the value's .NET type.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                ' The conditions are joined with AND.
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetLike = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSetLike, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and the checked sort, as a DataSet, through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE; all other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetLikeSort = New DataSet
                    ' The matches arrive sorted.
                    sdaAdapter.Fill(GetDataSetLikeSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row for one ID as a DataSet through the caller's connection; the table is empty
    ''' when none matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Long key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' The table is empty when the ID has no row.
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Filters to one ID with the checked sort, as a DataSet, through the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    ' The rows for this key arrive sorted in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetRecord function"


    ''' <summary>
    ''' Builds the same query as GetDataSet by ID, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is bound as a parameter.
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    ' This gives the same DataSet shape as GetDataSet by ID on a connection.
                    sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Builds the same exact-match filter as GetDataSet with parameters, on the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name without its '@'.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same LIKE filter as GetDataSetLike, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecordLike = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetRecordLike, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataRow function"


    ''' <summary>
    ''' Reads inside stTransaction, which must belong to scConnection, so rows this transaction has
    ''' written but not committed are visible. Returns the first row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

        ' The function returns Nothing unless the read finds a row.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' The command is enlisted in stTransaction, as SqlClient requires on a connection with
            ' a pending transaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' Fill reads every row visible to the transaction.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The first row the server sends is returned.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter inside stTransaction. Returns the first match, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' Each parameter is checked and becomes one equality condition.
            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read joins stTransaction, so it sees that transaction's own uncommitted changes.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        ' Fill reads the matches inside the transaction.
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter inside stTransaction. Returns the first match, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The command is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first match is returned.
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Looks up one row by key inside stTransaction, so a row inserted earlier in the same
    ''' transaction is found.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long) As DataRow

        GetDataRow = Nothing

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The lookup runs inside stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The Long key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    Using dtTable As DataTable = New DataTable("DiscrepancyStatus")
                        sdaAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The function returns the row if found, and Nothing otherwise.
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataRow: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataTable function"


    ''' <summary>
    ''' Returns all rows as seen inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' The command joins stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' The table holds every row visible to the transaction.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows inside stTransaction, sorted by the checked strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            ' The command joins stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' Rows arrive in strOrderBy order.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter inside stTransaction. No parameters returns every row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter becomes one equality condition.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' The matches land in a new table.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and the checked sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' The filtered rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE or = choice follows the value's .NET type.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableLike = New DataTable("DiscrepancyStatus")
                    ' The matches land in a new table.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and the checked sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableLikeSort = New DataTable("DiscrepancyStatus")
                    ' The matches arrive sorted.
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row for one ID as a table inside stTransaction; the table is empty when none
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The key lookup runs inside stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTable = New DataTable("DiscrepancyStatus")
                    ' The table is empty when the ID has no row.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Filters to one ID with the checked sort, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long) As DataTable

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataTableSort = New DataTable("DiscrepancyStatus")
                    ' The rows for this key arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataTable: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetDataSet function"


    ''' <summary>
    ''' Returns all rows as a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            ' The command joins stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' The rows land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns all rows sorted by the checked strOrderBy, as a DataSet, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    ' The rows arrive sorted.
                    sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Applies the exact-match filter and returns a DataSet, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter becomes one equality condition.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the exact-match filter and the checked sort, as a DataSet, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetSort = New DataSet
                    ' The filtered rows arrive sorted.
                    sdaAdapter.Fill(GetDataSetSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and returns a DataSet, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetLike = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetDataSetLike, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Applies the LIKE filter and the checked sort, as a DataSet, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            ' The sort list is validated first.
            CheckOrderBy(strOrderBy)

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE or = choice follows the value's .NET type.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' ORDER BY follows the WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSetLikeSort = New DataSet
                    ' The matches arrive sorted.
                    sdaAdapter.Fill(GetDataSetLikeSort, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the row for one ID as a DataSet inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The key lookup runs inside stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetDataSet = New DataSet
                    ' The table is empty when the ID has no row.
                    sdaAdapter.Fill(GetDataSet, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetDataSet: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "GetRecord function"


    ''' <summary>
    ''' Builds the same query as GetDataSet by ID, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long) As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The key lookup runs inside stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    ' This gives the same DataSet shape as GetDataSet by ID.
                    sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Builds the same exact-match filter as GetDataSet with parameters, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter becomes one equality condition.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecord = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetRecord, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Builds the same LIKE filter as GetDataSetLike, inside stTransaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim strWhere As New Generic.List(Of String)
            strSQL = "SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus]"

            For Each spParam In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE, other values use =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            End If

            ' The read is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scCommand)

                    GetRecordLike = New DataSet
                    ' The matches land in table "DiscrepancyStatus".
                    sdaAdapter.Fill(GetRecordLike, "DiscrepancyStatus")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.GetRecord: Error retrieving data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Other stuff"


    ''' <summary>
    ''' Deletes the row with that ID on a connection opened here. An ID with no row deletes nothing
    ''' and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngDiscrepancyStatusID As Long)

        Try

            Dim strSQL As String
            ' The key is the only condition, so only rows with this ID are removed.
            strSQL = "DELETE FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The delete runs on its own connection and commits as soon as it completes.
            Using scConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue types the Long as BigInt.
                    scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)
                    ' The deleted-row count is dropped. If the server refuses the delete, for
                    ' example over a reference from another table, the call throws and the error
                    ' is wrapped.
                    scCommand.ExecuteNonQuery()
                End Using

                ' The connection is released once the delete succeeds; End Using covers failure.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The inner message follows the table name, and the original error is kept as
            ' InnerException.
            Throw New ApplicationException("clsDiscrepancyStatus.Delete: Error deleting data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Deletes by ID on the caller's connection, which must already be open and carry no active
    ''' transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngDiscrepancyStatusID As Long)

        Try

            Dim strSQL As String
            ' This is the same key-only delete as the own-connection version.
            strSQL = "DELETE FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' No transaction is attached, so the delete commits at once.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)
                ' ExecuteNonQuery needs scConnection to be open already.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Delete: Error deleting data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Deletes by ID inside stTransaction; the row is gone for good only once the caller commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngDiscrepancyStatusID As Long)

        Try

            Dim strSQL As String
            strSQL = "DELETE FROM [DiscrepancyStatus] WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID"

            ' The delete is enlisted in stTransaction.
            Using scCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@DiscrepancyStatusID", lngDiscrepancyStatusID)
                ' Until the caller commits, the deletion is visible only inside the transaction.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.Delete: Error deleting data from table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Sub


    Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        'Create list of column name searches
        Dim strQuery As New Generic.List(Of String)

        ' The loop, the Select and the return all sit inside the Try, so an unknown column or an
        ' unparsable expression comes back wrapped.
        Try

            ' Names go into a DataColumn expression without brackets. Each one must match a column
            ' of dtTable exactly as spelled after the '@'.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the caller receives it wrapped with the
                    ' LookupDataRowFromTable prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Determine the parameter datatype, format correctly and add to query
                If TypeOf spParam.Value Is String Then
                    ' Substring(1) drops exactly one '@'. Single quotes are doubled for the
                    ' expression parser, so the value can't is written 'can''t'.
                    strQuery.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' CBool joined into a string gives "True" or "False" in quotes, and the
                    ' expression parser converts that back when the column is Boolean.
                    strQuery.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The date is written in the invariant culture's general pattern,
                    ' month/day/year then 24-hour time to whole seconds, inside the # delimiters
                    ' the expression parser reads as a date literal. A stored value with fractions
                    ' of a second does not equal that literal.
                    strQuery.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant number format keeps '.' as the decimal separator whatever the
                    ' user's culture, so 2.5 is written "X = 2.5", never "X = 2,5". Numeric
                    ' strings never reach this branch because the String test runs first.
                    strQuery.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' DBNull.Value fails every test above and lands here, so this lookup cannot
                    ' match a NULL column.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            'Run query against datatable provided
            Dim drFilter As DataRow()

            ' With no parameters the joined filter is empty and Select returns every row. The
            ' first row it yields comes back, and an empty dtTable gives Nothing.
            drFilter = dtTable.Select(String.Join(" AND ", strQuery.ToArray))

            ' A parameter that matches nothing, or an empty dtTable, gives a zero-length array,
            ' and the method returns Nothing.
            If drFilter Is Nothing OrElse drFilter.Length = 0 Then
                ' The caller can tell "no match" from an error because errors throw instead of
                ' returning Nothing.
                Return Nothing
            Else
                ' Only the first match is returned; any further matches are dropped without
                ' notice.
                Return drFilter(0)
            End If

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' A Nothing dtTable fails at Select with a NullReferenceException, which is wrapped
            ' here too.
            Throw New ApplicationException("clsDiscrepancyStatus.LookupDataRowFromTable: Error filtering data in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Uses the same filter rules as LookupDataRowFromTable, but returns every match in a new
    ''' DataTable instead of only the first row.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        'Create list of column name searches
        Dim strQuery As New Generic.List(Of String)

        ' The type checks, Clone and Select are all inside the Try, so any failure comes back
        ' wrapped.
        Try

            ' The literal-building rules are the same as in LookupDataRowFromTable; only the
            ' result differs.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check parameter name had leading '@'
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' A name without '@' stops the loop before dtTable is touched.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Determine the parameter datatype, format correctly and add to query
                If TypeOf spParam.Value Is String Then
                    ' Example: the value can't is written 'can''t', so the quote does not end the
                    ' literal early.
                    strQuery.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Boolean is tested before IsNumeric, because Visual Basic's IsNumeric also
                    ' returns True for a Boolean, which would otherwise take the numeric branch.
                    strQuery.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    ' The date literal uses the invariant general pattern, to whole seconds.
                    strQuery.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Example: @DiscrepancyStatusID = 5 gives "DiscrepancyStatusID = 5"; the
                    ' invariant format keeps '.' as the decimal separator for fractional values.
                    strQuery.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' A Value of Nothing fails every test and reaches GetType here, which throws a
                    ' NullReferenceException that is wrapped below. A DBNull value produces this
                    ' message naming System.DBNull.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            'Run query against datatable provided
            Dim drFilter As DataRow()
            Dim drTemp As DataRow
            Dim dtFilter As DataTable

            ' A new table is built on every call, so when nothing matches the caller gets an empty
            ' table, never Nothing.
            dtFilter = dtTable.Clone()
            ' With no parameters the filter is empty, so Select returns every row and the result
            ' copies the whole table.
            drFilter = dtTable.Select(String.Join(" AND ", strQuery.ToArray))

            ' Each matching row is copied in the order Select returned it.
            If Not drFilter Is Nothing Then
                ' Example: three matching rows give a result table with three rows and the same
                ' columns as dtTable.
                For Each drTemp In drFilter
                    ' ImportRow copies each row instead of moving it. dtTable keeps its rows, and
                    ' edits to the result do not reach dtTable.
                    dtFilter.ImportRow(drTemp)
                Next
            End If

            ' The caller owns the new table; dtTable is unchanged.
            Return dtFilter

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDiscrepancyStatus.LookupDataTableFromTable: Error filtering data in table ""DiscrepancyStatus"": " & ex.Message, ex)

        End Try

    End Function


    'Sort list may only name columns of this table, each optionally followed by ASC or DESC
    Private Shared Sub CheckOrderBy(strOrderBy As String)

        ' Every *Sort method calls this before it splices strOrderBy into the ORDER BY text,
        ' because a sort list cannot be sent as a parameter. Each comma-separated item must reduce
        ' to one of these two column names, compared ignoring case. The text that passes goes into
        ' the SQL unchanged, with its original spelling and spacing.
        Dim astrColumns() As String = {"DiscrepancyStatusID", "DiscrepancyStatusDescription"}
        ' Only one prefix is removed per item, and they are tried in this order.
        ' "[DiscrepancyStatus].[DiscrepancyStatusID]" and "DiscrepancyStatus.DiscrepancyStatusID"
        ' both reduce to the bare column name.
        Dim astrPrefixes() As String = {"[DiscrepancyStatus].", "DiscrepancyStatus."}

        ' An empty or blank strOrderBy, or a trailing comma, gives an item with no words, and that
        ' item fails below. So ORDER BY is never sent with nothing after it. A Nothing strOrderBy
        ' throws at Split. Every caller runs this inside its Try, so both errors reach the caller
        ' wrapped as an ApplicationException.
        For Each strItem As String In strOrderBy.Split(","c)
            ' Tabs and line breaks count as separators too, so a name and its direction may sit on
            ' separate lines.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' An item is one word, or one word followed by ASC or DESC in any case. An item of
            ' three words, such as "DiscrepancyStatusID DESC x", fails here.
            Dim blnValid As Boolean = astrParts.Length = 1 OrElse (astrParts.Length = 2 AndAlso (String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase)))

            ' Only an item with one or two words and a valid direction goes on to the column-name
            ' check; any other item keeps blnValid False and fails at the test below.
            If blnValid Then
                ' Only the first word is a name; the direction word, if any, was already checked
                ' above.
                Dim strColumn As String = astrParts(0)
                ' The prefixes are tried in order, and the loop stops at the first that matches.
                For Each strPrefix As String In astrPrefixes
                    ' The comparison is ordinal and ignores case, so
                    ' "discrepancystatus.DiscrepancyStatusID" also loses its prefix.
                    If strColumn.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then
                        ' Example: "[DiscrepancyStatus].[DiscrepancyStatusID]" loses its
                        ' 20-character prefix and becomes "[DiscrepancyStatusID]".
                        strColumn = strColumn.Substring(strPrefix.Length)
                        Exit For
                    End If
                Next
                ' Length > 2 stops "[]" from being reduced to an empty name. A bracket on only one
                ' side is left in place, so the name comparison below rejects it.
                If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                    ' Example: "[DiscrepancyStatusID]", 21 characters long, becomes
                    ' "DiscrepancyStatusID", the 19 characters between the brackets.
                    strColumn = strColumn.Substring(1, strColumn.Length - 2)
                End If
                ' "[DiscrepancyStatus].[DiscrepancyStatusDescription] desc, DiscrepancyStatusID"
                ' passes. "DiscrepancyStatusCode" or "1" fails.
                blnValid = Array.Exists(astrColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
            End If

            ' The items are checked in turn, and the first bad item stops the whole check.
            If Not blnValid Then
                ' The message quotes the entire strOrderBy, not just the bad item. The calling
                ' *Sort method then wraps it again with its own class, method and table text.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

    End Sub

#End Region

End Class
