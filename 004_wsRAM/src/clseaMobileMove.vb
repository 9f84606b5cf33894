''' <summary>
''' Shared data access for the eaMobileMove table. Each operation comes in three families. The first
''' opens its own connection from gConnectionString and closes it before returning. The second runs
''' on a caller's SqlConnection and leaves it open. The third also enlists a caller's
''' SqlTransaction. Every failure except a thread abort is rethrown as ApplicationException carrying
''' the method name, with the original exception as InnerException.
''' </summary>
Friend NotInheritable Class clseaMobileMove

#Region " Insert Methods "

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Function Insert( _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String) As Int64

        ' Inserts one row on a private connection and returns the new key read back through
        ' @@Identity.
        Try
            ' The column list names seven data columns and leaves eaMobileMoveID out, so the
            ' server has to produce the new row's key, and the function hands that value back
            ' through @@Identity. Each placeholder in VALUES lines up with the column in the same
            ' position, so a column added to one list needs its placeholder at the same place in
            ' the other.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' gConnectionString is read when this line runs, so a change to it affects only later
            ' calls. If opening fails, the error leaves through the general catch as
            ' ApplicationException, and the Using still disposes the connection object.
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                ' Each call opens and disposes its own connection. Two calls through this overload
                ' never share a session or a transaction.
                cnMain.Open()

                ' This command is disposed at its End Using before the identity query is built.
                ' cnMain stays open between the two, which keeps both statements in one session.
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' No size is given for NVarChar, so SqlClient sizes each parameter from its
                    ' value. These three are bound without a null check. A Nothing value leaves
                    ' the parameter unset, and the server then reports it as not supplied. Asset
                    ' number, site code and location code must therefore be strings, possibly
                    ' empty.
                    cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                    ' Parameters are matched to placeholders by name, not by the order they are
                    ' added. Each name here must therefore equal its placeholder in SQL exactly; a
                    ' misspelled name leaves the placeholder unbound, and the server rejects the
                    ' statement.
                    cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                    cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                    ' A Nullable with no value is bound as DBNull, so the column is stored as
                    ' NULL. The parameter keeps SqlDbType.Bit either way.
                    If Not blneaMobileMoveIsConsumable.HasValue Then
                        ' Example: IsConsumable passed as Nothing stores NULL in the bit column,
                        ' False stores 0 and True stores 1. Readers of the table can therefore
                        ' tell an unanswered flag from a false one.
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        ' The Nullable is boxed when it is assigned to Value, and a Nullable that
                        ' holds a value boxes as its plain Boolean. SqlClient therefore receives
                        ' an ordinary True or False.
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                    End If

                    ' No quantity value means NULL in the column, not zero.
                    If Not inteaMobileMoveQuantity.HasValue Then
                        ' Example: Quantity passed as Nothing stores NULL, while 0 stores the
                        ' number zero. When the row is read back, the first shows up as DBNull and
                        ' the second as 0.
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' SqlDbType.Int is a 32-bit server type with the same range as Int32, so
                        ' every value a caller can pass here fits without narrowing.
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                    End If

                    ' From-site and from-location are optional. Nothing is stored as NULL, while
                    ' an empty string is stored as an empty string.
                    If streaMobileMoveFromSite Is Nothing Then
                        ' The test is Is Nothing only, so a string of spaces is not treated as
                        ' missing either. Only Nothing selects DBNull.
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                    End If

                    ' From-location is decided on its own, independently of from-site. A row can
                    ' therefore end up with one of the two NULL and the other filled.
                    If streaMobileMoveFromLocation Is Nothing Then
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                    End If

                    ' The affected-row count returned by ExecuteNonQuery is not kept. Success here
                    ' means only that no exception was raised.
                    cmMain.ExecuteNonQuery()
                End Using

                ' @@Identity belongs to the session, so it must be read on cnMain before the
                ' connection closes; a new connection would return NULL. The scalar comes back as
                ' a decimal and is converted to Int64 on assignment to the function result.
                Using cmMain As New System.Data.SqlClient.SqlCommand("SELECT @@Identity", cnMain)
                    ' Assigning to Insert sets the function result without leaving the block, so
                    ' the command disposal, the Close and the connection disposal all run before
                    ' the value reaches the caller. If the scalar comes back as DBNull, the
                    ' implicit conversion throws and the catch below wraps the error.
                    Insert = cmMain.ExecuteScalar
                End Using

                ' The End Using below also closes the connection. If an exception is thrown before
                ' this line, the Using disposal still releases it.
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' Rethrown unchanged so a thread abort reaches the caller as itself, not wrapped into
            ' ApplicationException like other failures.
            Throw
        Catch exp As Exception
            ' The original exception is kept as InnerException. The message puts the method and
            ' table name in front of the original text.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        ' Inserts one row with a caller-chosen key on a private connection. Nothing is returned.
        Try
            ' Here eaMobileMoveID is part of the column list, so the row is stored under the
            ' caller's key. If the column carries a primary key or unique constraint, a key that
            ' already exists makes the server reject the row, and the error reaches the caller as
            ' ApplicationException.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveID, " & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' Connection handling mirrors the key-returning overload: a private connection built
            ' from gConnectionString, opened on the next line and released both by Close and by
            ' End Using.
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                ' The Open call sits inside the Try, so a connection failure is wrapped with the
                ' Insert prefix in the same way as an SQL error.
                cnMain.Open()

                ' The command is tied to cnMain only, with no transaction attached. Under SQL
                ' Server's default autocommit the row is committed as soon as ExecuteNonQuery
                ' returns.
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' The caller supplies the key and no identity value is read back. If
                    ' eaMobileMoveID is an identity column, SQL Server rejects an explicit value
                    ' unless IDENTITY_INSERT is on for this table in the same session, and a newly
                    ' opened connection does not have it on.
                    cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                    cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                    cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                    cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                    If Not blneaMobileMoveIsConsumable.HasValue Then
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                    End If

                    If Not inteaMobileMoveQuantity.HasValue Then
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                    End If

                    If streaMobileMoveFromSite Is Nothing Then
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                    End If

                    If streaMobileMoveFromLocation Is Nothing Then
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                    End If

                    ' No second round trip follows, because the caller already knows the key.
                    ' Nothing is read back, and the Sub returns no result.
                    cmMain.ExecuteNonQuery()
                End Using
                ' Close and End Using both release the connection, and either one alone would be
                ' enough. When an exception leaves the block early, the Close is skipped and the
                ' disposal does the work.
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' Throw with no operand rethrows the same exception object, so its original stack
            ' trace is kept.
            Throw
        Catch exp As Exception
            ' All six Insert overloads build this same message text, so the message alone does not
            ' say which overload failed. The stack trace of the outer exception does.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Function Insert( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String) As Int64

        ' Same insert as the first overload, run on the caller's connection. Both the insert and
        ' the key read use that connection.
        Try
            ' The statement text is the same as in the first overload but kept as a separate
            ' constant. A column added to the table has to be added to each copy.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' The caller owns scConnection. It must already be open, because ExecuteNonQuery does
            ' not open it, and it is left open afterwards. This command carries no transaction, so
            ' SqlClient rejects it if the connection has a pending one; that case needs the
            ' overload taking stTransaction.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' Binding works exactly as in the private-connection overload. Only the command's
                ' connection differs, so a given value is stored the same way whichever overload
                ' is used.
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' With no transaction attached, SQL Server's default autocommit makes the row
                ' permanent when this returns, even if the caller's later work on the same
                ' connection fails.
                cmMain.ExecuteNonQuery()
            End Using

            ' Read on the same scConnection that ran the INSERT, because @@Identity belongs to the
            ' session. The connection is left open afterwards so the caller can keep using it.
            Using cmMain As New System.Data.SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' @@Identity is not limited to the current scope. If an insert trigger on
                ' eaMobileMove adds a row to another table that has an identity column, the value
                ' read here belongs to that other table. The same holds for every overload that
                ' reads @@Identity.
                Insert = cmMain.ExecuteScalar
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' The ThreadAbortException catch has to come before the general one, because Visual
            ' Basic uses the first Catch whose type matches. In the other order, an abort would be
            ' wrapped like any other error.
            Throw
        Catch exp As Exception
            ' This method does not close scConnection on failure. The connection's state after the
            ' error is left to the caller.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        ' Inserts with a caller-chosen key on the caller's connection. The connection must be open
        ' and must have no pending transaction.
        Try
            ' This explicit-key statement is identical to the private-connection form; only where
            ' the connection comes from differs.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveID, " & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' The command runs on scConnection without a transaction, so under autocommit the row
            ' is committed as soon as the statement completes.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' Explicit key on the caller's connection. If the key column is an identity
                ' column, IDENTITY_INSERT has to be switched on in this session before the call.
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' Only one statement is sent. There is no identity read, so the caller's
                ' connection sees a single round trip.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' Aborts pass through unchanged. Everything else, a duplicate-key error included, is
            ' wrapped by the catch below.
            Throw
        Catch exp As Exception
            ' InnerException keeps the original SqlException. Its Number property lets a caller
            ' tell a constraint violation from other server errors.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Function Insert( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String) As Int64

        ' Inserts inside the caller's transaction and returns the new key read in the same
        ' transaction.
        Try
            ' The INSERT text is the same again. This overload differs only in the transaction
            ' attached to its commands.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' The INSERT and the identity read both run inside stTransaction, which must belong to
            ' scConnection. Commit and rollback are left to the caller. A failure here is wrapped
            ' and rethrown without rolling anything back.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                ' Enlisting in the caller's transaction changes nothing about binding. The
                ' Nothing-versus-DBNull rules match the other Insert overloads.
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' The row is written inside stTransaction and stays uncommitted until the caller
                ' commits. A rollback removes it.
                cmMain.ExecuteNonQuery()
            End Using

            ' This SELECT has to carry stTransaction too. SqlClient rejects any command on a
            ' connection with a pending local transaction unless the command is enlisted in it.
            ' @@Identity is the last identity value produced on this session, read in a second
            ' round trip. The server returns it as a decimal, which is narrowed to Int64 when
            ' assigned to the function result. If nothing has produced an identity on the session,
            ' the result is NULL and the conversion throws, which the catch below turns into
            ' ApplicationException.
            Using cmMain As New System.Data.SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' If the caller later rolls back, the row disappears, but the key returned here
                ' has already been handed out. SQL Server does not give identity values back on
                ' rollback, so the next insert gets a higher number and a gap remains.
                Insert = cmMain.ExecuteScalar
            End Using
        Catch exp As System.Threading.ThreadAbortException
            ' A rethrown abort leaves stTransaction as it was, neither committed nor rolled back.
            Throw
        Catch exp As Exception
            ' The wrapped error also leaves stTransaction open. A caller that catches this
            ' ApplicationException still has to commit or roll back.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record.
    ''' </summary>
    Friend Shared Sub Insert( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        ' Inserts with a caller-chosen key inside the caller's transaction.
        Try
            ' This is the explicit-key statement, used here inside the caller's transaction.
            Const SQL As String = "" & _
                "INSERT INTO [eaMobileMove] (" & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation]" & _
                ") VALUES (" & _
                "@eaMobileMoveID, " & _
                "@eaMobileMoveAssetNo, " & _
                "@eaMobileMoveSiteCode, " & _
                "@eaMobileMoveLocationCode, " & _
                "@eaMobileMoveIsConsumable, " & _
                "@eaMobileMoveQuantity, " & _
                "@eaMobileMoveFromSite, " & _
                "@eaMobileMoveFromLocation" & _
                ")"

            ' Both scConnection and stTransaction come from the caller. SqlClient requires that
            ' the transaction was begun on this same connection.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                ' Explicit key inside stTransaction. The row becomes permanent only when the
                ' caller commits.
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' A key clash raised here is wrapped like any other failure, and the transaction
                ' stays open for the caller to roll back.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message text is the same as in the other five Insert overloads.
            Throw New System.ApplicationException("clseaMobileMove.Insert: Error inserting record to table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

#End Region


#Region " Update Methods "

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        ' Overwrites all seven data columns from the arguments. A Nullable with no value, or a
        ' from-site or from-location of Nothing, sets that column to NULL, so callers must pass
        ' current values for columns they mean to keep. An ID that matches no row changes nothing
        ' and raises no error.
        Try
            ' Every data column is assigned, and eaMobileMoveID appears only in the WHERE clause.
            ' This overload can therefore never change a row's key.
            Const SQL As String = "" & _
                "UPDATE [eaMobileMove] SET " & _
                "[eaMobileMoveAssetNo] = @eaMobileMoveAssetNo, " & _
                "[eaMobileMoveSiteCode] = @eaMobileMoveSiteCode, " & _
                "[eaMobileMoveLocationCode] = @eaMobileMoveLocationCode, " & _
                "[eaMobileMoveIsConsumable] = @eaMobileMoveIsConsumable, " & _
                "[eaMobileMoveQuantity] = @eaMobileMoveQuantity, " & _
                "[eaMobileMoveFromSite] = @eaMobileMoveFromSite, " & _
                "[eaMobileMoveFromLocation] = @eaMobileMoveFromLocation " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' The private connection is opened again, so the update commits under autocommit as
            ' soon as ExecuteNonQuery returns.
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' Parameter order does not matter to the server, since placeholders are
                    ' matched by name. The key is bound first only for readability.
                    cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                    cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                    cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                    cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                    If Not blneaMobileMoveIsConsumable.HasValue Then
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                    End If

                    If Not inteaMobileMoveQuantity.HasValue Then
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                    End If

                    If streaMobileMoveFromSite Is Nothing Then
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                    End If

                    If streaMobileMoveFromLocation Is Nothing Then
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                    End If

                    ' The affected-row count is dropped, so a caller cannot tell an update of one
                    ' row from an update of none.
                    cmMain.ExecuteNonQuery()
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Every Update overload uses the clseaMobileMove.Update prefix, whether it is the
            ' fixed-column or the partial form.
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngeaMobileMoveID As Int64, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter())
        ' Updates only the columns named by the parameters. The SQL is put together at run time,
        ' so it cannot be a Const as in the fixed-column overload.
        Dim SQL As String
        ' alSql gathers one "[column] = @param" fragment per argument, in argument order, which
        ' becomes the order of the SET list.
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' Validation and SQL building sit inside the Try, so a bad parameter name is wrapped in
        ' the same way as a server error.
        Try
            ' Calling with no SqlParameter arguments gives an empty array, so the loop body does
            ' not run and the SET list stays empty.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                ' Names are checked before any SQL is built or any connection is opened. One name
                ' without '@' ends the whole call with nothing sent to the server.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Because this throw is inside the Try, the general catch wraps it once more.
                    ' The caller sees a message that begins with clseaMobileMove.Update, followed
                    ' by this text, with this exception as InnerException.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter name, minus its leading '@', becomes the column it sets. Example:
                ' "@eaMobileMoveQuantity" with value 5 gives "[eaMobileMoveQuantity] =
                ' @eaMobileMoveQuantity", and two parameters give two assignments joined by ", ".
                ' A name that is not a column of eaMobileMove passes this loop and fails on the
                ' server.
                alSql.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE always targets the key bound from lngeaMobileMoveID, so at most the rows
            ' with that key change. With no parameters the SET list is empty and the server
            ' rejects the statement, which surfaces as ApplicationException. If aspParams itself
            ' holds @eaMobileMoveID, the key column is also put into the SET list.
            SQL = "" & _
                "UPDATE [eaMobileMove] SET " & String.Join(", ", alSql.ToArray()) & _
                " WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' The connection is opened only after the SQL text is complete, so a naming error
            ' never costs a round trip.
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' The key parameter is typed BigInt explicitly, the same type the fixed-column
                    ' overloads use.
                    cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                    ' The key parameter is added first, then the caller's parameters. AddRange
                    ' ties each SqlParameter to this command's collection, and SqlClient refuses a
                    ' parameter that already belongs to another collection. Each call therefore
                    ' needs newly created SqlParameter objects, not ones kept from an earlier
                    ' call.
                    cmMain.Parameters.AddRange(aspParams)
                    ' All SET assignments and the key filter run as one statement, so on the
                    ' matched row either every named column changes or none does.
                    cmMain.ExecuteNonQuery()
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The prefix is the same as in the fixed-column form. InnerException tells a naming
            ' error apart from a server error.
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        ' Full-row update on the caller's connection, which must be open and have no pending
        ' transaction.
        Try
            ' This is the same fixed-column statement as in the private-connection form.
            Const SQL As String = "" & _
                "UPDATE [eaMobileMove] SET " & _
                "[eaMobileMoveAssetNo] = @eaMobileMoveAssetNo, " & _
                "[eaMobileMoveSiteCode] = @eaMobileMoveSiteCode, " & _
                "[eaMobileMoveLocationCode] = @eaMobileMoveLocationCode, " & _
                "[eaMobileMoveIsConsumable] = @eaMobileMoveIsConsumable, " & _
                "[eaMobileMoveQuantity] = @eaMobileMoveQuantity, " & _
                "[eaMobileMoveFromSite] = @eaMobileMoveFromSite, " & _
                "[eaMobileMoveFromLocation] = @eaMobileMoveFromLocation " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' ExecuteNonQuery needs scConnection already open; this method neither opens nor
            ' closes it.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' Binding matches the private-connection overload line for line, so a value passed
                ' here is stored the same way.
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' The statement runs on scConnection outside any transaction, so the change is
                ' committed when this returns.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' scConnection is not closed here on failure, and its state afterwards is left to the
            ' caller.
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal lngeaMobileMoveID As Int64, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter())
        ' Partial update on the caller's connection. The same naming rules apply: every parameter
        ' needs a leading '@', and its name must be a column.
        Dim alSql As New System.Collections.Generic.List(Of String)
        ' Declared here but assigned only after every parameter name has passed the check below.
        Dim SQL As String

        Try
            ' The rule is the same as in the private-connection partial update: names are checked
            ' one by one before any SQL is sent.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes only leading '@' characters. The read methods' filter builders
                ' use Trim instead, which strips them from both ends of the name.
                alSql.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Example: parameters @eaMobileMoveSiteCode and @eaMobileMoveLocationCode give UPDATE
            ' [eaMobileMove] SET [eaMobileMoveSiteCode] = @eaMobileMoveSiteCode,
            ' [eaMobileMoveLocationCode] = @eaMobileMoveLocationCode WHERE [eaMobileMoveID] =
            ' @eaMobileMoveID.
            SQL = "" & _
                "UPDATE [eaMobileMove] SET " & String.Join(", ", alSql.ToArray()) & _
                " WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' No transaction is attached. On a connection with a pending transaction, SqlClient
            ' rejects this command when it runs.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' The key goes in as a typed BigInt, while the caller's parameters keep whatever
                ' types they were created with.
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.AddRange(aspParams)
                ' scConnection stays open after this; nothing in this method closes it.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64, _
            ByVal streaMobileMoveAssetNo As String, _
            ByVal streaMobileMoveSiteCode As String, _
            ByVal streaMobileMoveLocationCode As String, _
            ByVal blneaMobileMoveIsConsumable As System.Nullable(Of Boolean), _
            ByVal inteaMobileMoveQuantity As System.Nullable(Of Int32), _
            ByVal streaMobileMoveFromSite As String, _
            ByVal streaMobileMoveFromLocation As String)

        Try
            ' This is the transaction form of the full-row update, with the same statement text as
            ' the other two fixed-column overloads.
            Const SQL As String = "" & _
                "UPDATE [eaMobileMove] SET " & _
                "[eaMobileMoveAssetNo] = @eaMobileMoveAssetNo, " & _
                "[eaMobileMoveSiteCode] = @eaMobileMoveSiteCode, " & _
                "[eaMobileMoveLocationCode] = @eaMobileMoveLocationCode, " & _
                "[eaMobileMoveIsConsumable] = @eaMobileMoveIsConsumable, " & _
                "[eaMobileMoveQuantity] = @eaMobileMoveQuantity, " & _
                "[eaMobileMoveFromSite] = @eaMobileMoveFromSite, " & _
                "[eaMobileMoveFromLocation] = @eaMobileMoveFromLocation " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' Full-row update inside the caller's transaction. It takes effect only when the
            ' caller commits.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                ' Binding is identical to the other fixed-column updates; only the enlisted
                ' transaction differs.
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar).Value = streaMobileMoveAssetNo
                cmMain.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar).Value = streaMobileMoveSiteCode
                cmMain.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar).Value = streaMobileMoveLocationCode

                If Not blneaMobileMoveIsConsumable.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit).Value = blneaMobileMoveIsConsumable
                End If

                If Not inteaMobileMoveQuantity.HasValue Then
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int).Value = inteaMobileMoveQuantity
                End If

                If streaMobileMoveFromSite Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar).Value = streaMobileMoveFromSite
                End If

                If streaMobileMoveFromLocation Is Nothing Then
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmMain.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar).Value = streaMobileMoveFromLocation
                End If

                ' Later commands in stTransaction see the new values at once. The change is
                ' committed for other sessions only when the caller commits.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' On failure the transaction is left open, and the caller still decides between commit
            ' and rollback.
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngeaMobileMoveID As Int64, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter())
        ' Partial update inside the caller's transaction. The parameter objects must be new for
        ' each call, as in the other partial updates.
        Dim alSql As New System.Collections.Generic.List(Of String)
        Dim SQL As String

        Try
            ' The name check is the same as in the other partial updates. One bad name stops the
            ' call before the command exists.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE clause is fixed to the key, so this statement touches at most the rows
            ' whose key is lngeaMobileMoveID.
            SQL = "" & _
                "UPDATE [eaMobileMove] SET " & String.Join(", ", alSql.ToArray()) & _
                " WHERE [eaMobileMoveID] = @eaMobileMoveID"

            ' The command is enlisted in stTransaction, which has to belong to scConnection;
            ' otherwise SqlClient raises an error when the command runs.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt).Value = lngeaMobileMoveID
                cmMain.Parameters.AddRange(aspParams)
                ' Row locks taken by this update are held until the caller ends stTransaction.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message prefix is the same Update prefix used by the other five overloads.
            Throw New System.ApplicationException("clseaMobileMove.Update: Error updating record in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

#End Region


#Region " GetDataRow Methods "

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow() As System.Data.DataRow
        ' Stays Nothing when the query returns no rows, so an empty result gives Nothing rather
        ' than an exception.
        GetDataRow = Nothing
        Try
            ' There is no WHERE clause, so every row of the table travels to the client even
            ' though only one is kept. The cost grows with the size of the table.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' The adapter uses cmMain as its SelectCommand. Because cnMain is already
                    ' open, Fill leaves it open, and the Close below shuts it.
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        Using dtMain As New System.Data.DataTable("eaMobileMove")
                            ' Fill builds the eight columns from the result set, typed from the
                            ' server's column types, and adds one DataRow for each fetched row.
                            daMain.Fill(dtMain)
                            ' Only the first fetched row is kept. This overload has no WHERE and
                            ' no ORDER BY, so SQL Server does not fix which row comes first, and
                            ' it can differ between calls.
                            If dtMain.Rows.Count > 0 Then
                                ' The row keeps its link to dtMain through its Table property, so
                                ' the caller can read values by column name, for example
                                ' row("eaMobileMoveQuantity"), which gives DBNull when the column
                                ' is NULL.
                                GetDataRow = dtMain.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The GetDataRow prefix in this message is shared by every GetDataRow and
            ' GetDataRowLike overload.
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        ' Filters by exact equality on each named column, fetches all matching rows and returns
        ' only the first. No ORDER BY is applied, so which match comes first is not fixed.
        Dim SQL As String
        ' alSql collects one equality condition per parameter, in argument order.
        Dim alSql As New System.Collections.Generic.List(Of String)

        GetDataRow = Nothing
        Try
            ' Dim rather than Const, because a WHERE clause may be appended once the parameters
            ' have been read.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            ' At this stage only each parameter's name shapes the SQL. Its Value reaches the
            ' server as a bound parameter, never as text in the statement.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' A rejected name aborts the call before any connection is opened, and the
                    ' catch below wraps this message under the GetDataRow prefix.
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter becomes an equality test on the column of the same name, and all
                ' tests are joined with AND. A DBNull value produces "= NULL", which matches no
                ' row under SQL Server's default null handling. This form therefore cannot select
                ' rows where a column is NULL.
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, and every row of the table is read.
            If alSql.Count > 0 Then
                ' Join here is the Visual Basic function, which takes the array first and the
                ' separator second. Example: @eaMobileMoveSiteCode and @eaMobileMoveQuantity give
                ' WHERE [eaMobileMoveSiteCode] = @eaMobileMoveSiteCode AND [eaMobileMoveQuantity]
                ' = @eaMobileMoveQuantity.
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' The caller's SqlParameter objects carry both the values and the types. A
                    ' parameter created without an explicit SqlDbType has its type inferred from
                    ' its value.
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        Using dtMain As New System.Data.DataTable("eaMobileMove")
                            daMain.Fill(dtMain)
                            If dtMain.Rows.Count > 0 Then
                                ' The returned row can be any of the matches, since no ORDER BY
                                ' fixes which one is fetched first.
                                GetDataRow = dtMain.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' On failure the connection opened here is still disposed by its Using before the
            ' wrapped exception reaches the caller.
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        ' Like the equality form, except string values are compared with LIKE, so one wildcard
        ' pattern can match several rows. Only the first is returned.
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        GetDataRowLike = Nothing
        Try
            ' This is the same eight-column SELECT as the equality form; only the comparison
            ' operator chosen for each parameter differs.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator follows the .NET type of Value, not the parameter's SqlDbType. A
                ' String value gets LIKE; anything else, including numbers, Boolean and DBNull,
                ' gets "=". The value is used as passed, so any '%' or '_' wildcards come from the
                ' caller. "AB%" matches asset numbers starting with AB, while "AB" with no
                ' wildcard matches only AB.
                If TypeOf spParam.Value Is String Then
                    ' Besides % and _, SQL Server's LIKE treats square brackets as a character
                    ' set, so a value containing '[' or '_' is read as a pattern. For example, an
                    ' asset number with '_' in it matches any single character in that position.
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers and Boolean values are compared exactly. A DBNull value still
                    ' becomes "= NULL" and matches nothing.
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                ' The conditions are joined with AND, so a row must satisfy every LIKE and every
                ' equality at once.
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        Using dtMain As New System.Data.DataTable("eaMobileMove")
                            daMain.Fill(dtMain)
                            If dtMain.Rows.Count > 0 Then
                                ' When several rows match, two calls with the same pattern can
                                ' return different rows, because no ORDER BY fixes which comes
                                ' first.
                                GetDataRowLike = dtMain.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' This message uses the GetDataRow prefix, the same one as the equality overloads.
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataRow

        ' Returns the row with this key, or Nothing when there is none.
        GetDataRow = Nothing
        Try
            ' Const works here because the only variable part, the key, travels as a parameter.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' AddWithValue infers BigInt from the Int64 argument, the same type the insert
                    ' and update overloads declare for the key.
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        Using dtMain As New System.Data.DataTable("eaMobileMove")
                            daMain.Fill(dtMain)
                            If dtMain.Rows.Count > 0 Then
                                ' If more than one row carried the key, only the first fetched
                                ' would come back. For a unique key this is the row itself.
                                GetDataRow = dtMain.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region


#Region " GetDataTable Methods "

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable() As System.Data.DataTable
        ' Returns every row, unfiltered and unsorted. An empty table is returned when eaMobileMove
        ' has no rows.
        Try
            ' This is the same unfiltered SELECT as the parameterless GetDataRow, but every row is
            ' kept.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        ' Unlike the DataTable in GetDataRow, this one is handed to the caller and
                        ' not disposed here.
                        GetDataTable = New System.Data.DataTable("eaMobileMove")
                        ' Fill creates the columns from the result set, so the returned table has
                        ' the eight selected columns in SELECT order and one row for each table
                        ' row.
                        daMain.Fill(GetDataTable)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The GetDataTable prefix is shared by all GetDataTable, GetDataTableSort,
            ' GetDataTableLike and GetDataTableLikeSort overloads.
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As System.Data.DataTable
        ' SafeOrderBy runs inside this Try, so its rejection is wrapped again. The caller sees the
        ' GetDataTable prefix followed by "Invalid sort expression" and the rejected text.
        Try
            ' Dim rather than Const because the ORDER BY text is known only at run time.
            ' SafeOrderBy throws before any connection is opened if the expression is rejected.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            ' The connection is opened only after SafeOrderBy has accepted the sort text, because
            ' the SQL string is built first.
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                        ' Fill appends rows in the order the server sorted them, so row 0 of the
                        ' returned table is the first in sort order.
                        daMain.Fill(GetDataTableSort)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        ' Equality filter plus nothing else. With no parameters this returns the whole table, like
        ' the parameterless overload.
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter built from parameters, with no sort; the result order is whatever
            ' the server returns.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            ' Only the parameter names shape the SQL. Values and types reach the server as
            ' parameters, never as text.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so "@eaMobileMoveQuantity" becomes
                ' the bare column name inside the brackets.
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' alSql is empty only when no parameters were passed, since each parameter adds
            ' exactly one condition.
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' The parameter objects are attached after the SQL text is fixed, and each
                    ' placeholder in the WHERE clause finds its value by name.
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTable = New System.Data.DataTable("eaMobileMove")
                        ' An empty result still yields a table with all eight columns and no rows,
                        ' because Fill takes the schema from the result set.
                        daMain.Fill(GetDataTable)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        ' Equality filter, then the caller's sort.
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A call with only a sort string binds to the one-argument overload, because Visual
            ' Basic prefers a candidate that needs no ParamArray expansion. Both build the same
            ' SQL.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            ' Filter building here is identical to the unsorted GetDataTable with parameters.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' ORDER BY has to follow the WHERE clause, so it is appended only after the filter
            ' conditions.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                        ' Rows are appended in the server's sort order, so the filter and the sort
                        ' together decide row 0.
                        daMain.Fill(GetDataTableSort)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        ' LIKE filter for string values and equality for the rest, returning all matching rows.
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' The filter is chosen per parameter: LIKE for string values and equality for
            ' everything else.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. A parameter declared NVarChar
                ' but holding DBNull gets "=" rather than LIKE.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTableLike = New System.Data.DataTable("eaMobileMove")
                        ' Every matching row is returned, in no fixed order, since no ORDER BY is
                        ' applied.
                        daMain.Fill(GetDataTableLike)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        ' LIKE filter with a caller-supplied sort appended after the WHERE clause.
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter followed by a checked sort; the sort text never comes from the
            ' parameters.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' Example: strOrderBy "eaMobileMoveAssetNo DESC" together with @eaMobileMoveAssetNo =
            ' "AB%" returns every asset number starting with AB, highest first.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTableLikeSort = New System.Data.DataTable("eaMobileMove")
                        ' Fill keeps the sorted order in the returned table.
                        daMain.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        ' Returns the rows with this key in a DataTable; the table is empty when the key is not
        ' found.
        Try
            ' A keyed read returning a table rather than a single row.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTable = New System.Data.DataTable("eaMobileMove")
                        ' When the key is absent, the table comes back empty but with its columns,
                        ' unlike GetDataRow, which returns Nothing.
                        daMain.Fill(GetDataTable)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        ' The WHERE restricts the result to rows with this key, so the ORDER BY changes the result
        ' only when more than one row shares the key.
        Try
            ' A call passing a string and an Int64 reaches this overload; the ParamArray form
            ' would need SqlParameter arguments.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                        ' Sorting matters here only if several rows share the key. SafeOrderBy
                        ' must still accept the text, or the call fails before any query is sent.
                        daMain.Fill(GetDataTableSort)
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region


#Region " GetDataSet Methods "

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet() As System.Data.DataSet
        ' Same data as GetDataTable, returned inside a new DataSet.
        Try
            ' This is the same unfiltered SELECT as GetDataTable, filled into a DataSet instead.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        ' Fill creates a DataTable named eaMobileMove inside the new DataSet.
                        ' Callers reach it as Tables("eaMobileMove") or Tables(0).
                        GetDataSet = New System.Data.DataSet
                        daMain.Fill(GetDataSet, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The GetDataSet prefix is shared by every GetDataSet, GetDataSetSort, GetDataSetLike
            ' and GetDataSetLikeSort overload.
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As System.Data.DataSet
        Try
            ' The sort text is checked by SafeOrderBy while the string is built, before the
            ' connection exists.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSetSort = New System.Data.DataSet
                        ' The named table inside the DataSet holds the rows in the server's sort
                        ' order.
                        daMain.Fill(GetDataSetSort, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' Equality filter returned as a DataSet. The table is present but empty when nothing
        ' matches.
        Try
            ' The filter is built as in GetDataTable with parameters; only the return container
            ' differs.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Example: a single @eaMobileMoveID parameter gives WHERE [eaMobileMoveID] =
                ' @eaMobileMoveID, the same filter the keyed overloads use.
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSet = New System.Data.DataSet
                        ' One SELECT yields one result set, so the DataSet ends up with exactly
                        ' one table under the name passed to Fill.
                        daMain.Fill(GetDataSet, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter with a sort, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' ORDER BY is appended after the filter, as in GetDataTableSort with parameters.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSetSort = New System.Data.DataSet
                        ' The single table in the DataSet holds the filtered rows in sort order.
                        daMain.Fill(GetDataSetSort, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' LIKE filter returned as a DataSet. Wildcards in string values come from the caller.
        Try
            ' String values are compared with LIKE and all other values with equality.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Operator choice follows Value's runtime type, so the same parameter name can get
                ' LIKE in one call and "=" in another.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSetLike = New System.Data.DataSet
                        ' Every row that satisfies all the conditions lands in the single
                        ' eaMobileMove table.
                        daMain.Fill(GetDataSetLike, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter plus a checked sort, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The sort is checked and appended only after all the filter conditions are in place.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSetLikeSort = New System.Data.DataSet
                        ' The DataSet's one table holds the matches in sort order.
                        daMain.Fill(GetDataSetLikeSort, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet( _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        Try
            ' A keyed read that returns a DataSet.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSet = New System.Data.DataSet
                        ' Rows with the given key land in Tables("eaMobileMove"), and the DataSet
                        ' holds that table even when the key is absent.
                        daMain.Fill(GetDataSet, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set in sorted order.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        Try
            ' The sort applies only among rows sharing the key, and the text is checked before the
            ' connection opens.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetDataSetSort = New System.Data.DataSet
                        ' The result is returned as a DataSet holding the single named table.
                        daMain.Fill(GetDataSetSort, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        ' Returns a DataSet with one table named eaMobileMove holding the rows with this key. The
        ' table is empty when none match.
        Try
            ' Statement and fill are the same as GetDataSet with a key; only the method name in
            ' the error message differs.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetRecord = New System.Data.DataSet
                        daMain.Fill(GetRecord, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The GetRecord prefix is shared by the GetRecord and GetRecordLike overloads.
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' Equality filter returned as a DataSet. This is the same query as GetDataSet with
        ' parameters.
        Try
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The rules are the same as in the other equality filters: a leading '@' is
                ' required, '@' is trimmed from both ends to form the column name, and a DBNull
                ' value matches nothing.
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetRecord = New System.Data.DataSet
                        ' Filled under the table name eaMobileMove, so callers reach the rows the
                        ' same way as with GetDataSet.
                        daMain.Fill(GetRecord, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' LIKE filter returned as a DataSet. This is the same query as GetDataSetLike.
        Try
            ' This builds the same query as GetDataSetLike.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string Value gets LIKE, so any wildcards the caller includes apply; other
                ' types get equality.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    cmMain.Parameters.AddRange(aspParams)
                    Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                        GetRecordLike = New System.Data.DataSet
                        daMain.Fill(GetRecordLike, "eaMobileMove")
                    End Using
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message carries the GetRecord prefix, shared with the equality and key forms.
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection) As System.Data.DataRow
        GetDataRow = Nothing
        ' Runs on the caller's connection and returns the first fetched row, which is not fixed
        ' without an ORDER BY.
        Try
            ' This is the unfiltered SELECT again, now on the caller's connection.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            ' Unlike ExecuteNonQuery, SqlDataAdapter.Fill opens scConnection itself when it is
            ' closed and closes it again afterwards. The read overloads therefore also accept a
            ' closed connection, and an open one is left open.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' The DataRow outlives the Using blocks through its link to dtMain, as
                            ' in the private-connection overload.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        GetDataRow = Nothing
        ' Equality filter on the caller's connection. Only the first matching row is returned.
        Try
            ' An equality filter on the caller's connection; the first matching row fetched is
            ' returned.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' No transaction is attached. If scConnection has a pending transaction, the overload
            ' that also takes stTransaction is the one that can run.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' The row returned is whichever match arrives first; several matches
                            ' give no fixed choice.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        GetDataRowLike = Nothing
        ' LIKE filter on the caller's connection. Only the first matching row is returned.
        Try
            ' A LIKE filter on the caller's connection, keeping only the first match.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value selects LIKE, and any other type selects equality.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' Which matching row comes first is not fixed when several match.
                            GetDataRowLike = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataRow

        GetDataRow = Nothing
        ' Lookup by key on the caller's connection. Nothing is returned when the key is absent.
        Try
            ' A keyed lookup with the same statement as the private-connection keyed overload.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' AddWithValue maps the Int64 key to BigInt, matching the declared type in the
                ' insert and update overloads.
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' Nothing is returned when the key is absent, because the result stays
                            ' as it was set before the Try.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection) As System.Data.DataTable
        ' All rows on the caller's connection. Fill opens the connection if it is closed and
        ' closes it again afterwards.
        Try
            ' This is the unfiltered SELECT on the caller's connection.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' The returned DataTable is disconnected from scConnection and keeps its rows
                    ' after the connection closes.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection) As System.Data.DataTable
        ' Sorted read on the caller's connection. The sort text is checked before the command is
        ' created.
        Try
            ' SafeOrderBy checks the sort text while this string is built; a rejection is wrapped
            ' with the GetDataTable prefix.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' Rows are kept in the server's sort order.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' Equality filter on the caller's connection, returned as a DataTable.
        Try
            ' The filter is built as in the private-connection equality overload.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The command runs on the caller's connection with no transaction.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' Fill opens scConnection if it is closed and then restores that state, so the
                    ' caller's connection state is unchanged.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter with a sort on the caller's connection.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            ' A call passing only a sort string and a connection binds to the two-parameter
            ' overload rather than this one with an empty ParamArray; both build the same SQL.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' The filtered rows arrive in sort order.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' LIKE filter on the caller's connection, returned as a DataTable.
        Try
            ' A LIKE filter on the caller's connection, returning every match.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen from Value's runtime type for each parameter.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableLike = New System.Data.DataTable("eaMobileMove")
                    ' All matches are returned, in no fixed order.
                    daMain.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter and a checked sort on the caller's connection.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The sort text is appended only after SafeOrderBy accepts it.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableLikeSort = New System.Data.DataTable("eaMobileMove")
                    ' The matches are returned in sort order.
                    daMain.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        Try
            ' A keyed read on the caller's connection, returned as a DataTable.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' The table comes back empty, with its columns, when no row has the key.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        Try
            ' Keyed and sorted on the caller's connection; the sort only orders rows that share
            ' the key.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' The result keeps the order produced by the ORDER BY.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region

#Region " GetDataSet Methods "

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection) As System.Data.DataSet
        ' All rows on the caller's connection, returned inside a new DataSet.
        Try
            ' An unfiltered read on the caller's connection, returned as a DataSet.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' The rows go into a table named eaMobileMove inside the new DataSet.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection) As System.Data.DataSet
        Try
            ' A sorted read on the caller's connection; the sort text is checked before the
            ' command is created.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetSort = New System.Data.DataSet
                    ' The DataSet's single table holds the rows in sort order.
                    daMain.Fill(GetDataSetSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter on the caller's connection, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                ' No transaction is attached to this command.
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' An empty match still leaves the eaMobileMove table in the DataSet, with no
                    ' rows.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter plus a sort on the caller's connection, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The sort is appended after the WHERE clause, as in the other sorted filters.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetSort = New System.Data.DataSet
                    ' The filtered rows arrive in the DataSet in sort order.
                    daMain.Fill(GetDataSetSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter on the caller's connection, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value selects LIKE, and any other type selects equality.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetLike = New System.Data.DataSet
                    ' Every match lands in the single eaMobileMove table.
                    daMain.Fill(GetDataSetLike, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter with a checked sort on the caller's connection, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' Validated sort text follows the filter conditions.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetLikeSort = New System.Data.DataSet
                    ' The matches are returned in sort order inside the DataSet.
                    daMain.Fill(GetDataSetLikeSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet
        Try
            ' A keyed read on the caller's connection, returned as a DataSet.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' The eaMobileMove table is present even when the key matches nothing.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set in sorted order.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        Try
            ' Keyed and sorted on the caller's connection, returned as a DataSet.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetSort = New System.Data.DataSet
                    ' The result holds only rows with the given key, in sort order.
                    daMain.Fill(GetDataSetSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        ' Lookup by key on the caller's connection, returned as a DataSet with one table named
        ' eaMobileMove.
        Try
            ' The same keyed statement as GetDataSet on a connection; only the error prefix
            ' differs.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecord = New System.Data.DataSet
                    ' The rows go into the eaMobileMove table of a new DataSet.
                    daMain.Fill(GetRecord, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter on the caller's connection, the same query as GetDataSet with a
            ' connection and parameters.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecord = New System.Data.DataSet
                    ' The table is present and empty when no row matches.
                    daMain.Fill(GetRecord, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter on the caller's connection, the same query as GetDataSetLike with a
            ' connection.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecordLike = New System.Data.DataSet
                    ' Every match lands in the single eaMobileMove table of the new DataSet.
                    daMain.Fill(GetRecordLike, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region


#Region " GetDataRow Methods "

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As System.Data.DataRow
        GetDataRow = Nothing
        ' First fetched row, read inside the caller's transaction. It also sees that transaction's
        ' uncommitted rows.
        Try
            ' The unfiltered SELECT run inside the caller's transaction.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            ' These read overloads take stTransaction because SqlClient rejects a command without
            ' it while the connection has a pending transaction. Reads here also see changes the
            ' same transaction has not yet committed.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        ' Fill does not open or close anything here, because a connection that
                        ' carries a transaction is already open.
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' Only the first fetched row is kept, and no ORDER BY fixes which one
                            ' that is.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        ' Equality filter inside the caller's transaction. Only the first match is returned.
        GetDataRow = Nothing
        Try
            ' An equality filter inside the caller's transaction.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The command is enlisted in stTransaction, so the filter also sees rows that this
            ' transaction has inserted or changed but not yet committed.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' The first match is returned; when several rows match, which one
                            ' comes first is not fixed.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        GetDataRowLike = Nothing
        Try
            ' A LIKE filter inside the caller's transaction, keeping only the first match.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The command is enlisted in stTransaction, which has to belong to scConnection.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' Without ORDER BY, the first of several matches is not fixed.
                            GetDataRowLike = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data row.
    ''' </summary>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataRow

        GetDataRow = Nothing
        ' Lookup by key inside the caller's transaction. A row inserted earlier in the same
        ' transaction is found before it is committed.
        Try
            ' The keyed statement, run inside the caller's transaction.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            ' Enlisting is required while stTransaction is pending; without it SqlClient refuses
            ' the command.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    Using dtMain As New System.Data.DataTable("eaMobileMove")
                        daMain.Fill(dtMain)
                        If dtMain.Rows.Count > 0 Then
                            ' Nothing is returned when the key is absent from the transaction's
                            ' view of the table, including after a delete made earlier in the same
                            ' transaction.
                            GetDataRow = dtMain.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataRow: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As System.Data.DataTable
        ' All rows read inside the caller's transaction.
        Try
            ' The unfiltered SELECT, run inside the caller's transaction.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' The rows include any that the transaction itself has inserted but not yet
                    ' committed.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As System.Data.DataTable
        Try
            ' A sorted read inside the caller's transaction; SafeOrderBy checks the text first.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' Rows are kept in sort order.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter inside the caller's transaction.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The parameters are attached to the enlisted command and matched to the WHERE
            ' placeholders by name.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' A table with its columns and no rows comes back when nothing matches.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter with a sort, inside the caller's transaction.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The sort text is appended after the filter and checked first.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' The filtered rows are kept in sort order.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter inside the caller's transaction, returning all matches.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator is chosen from Value's runtime type for each parameter.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableLike = New System.Data.DataTable("eaMobileMove")
                    ' All matches are returned, in no fixed order.
                    daMain.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter with a checked sort, inside the caller's transaction.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The ORDER BY is added only after SafeOrderBy accepts the text.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableLikeSort = New System.Data.DataTable("eaMobileMove")
                    ' The matches are returned in sort order.
                    daMain.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        Try
            ' A keyed read inside the caller's transaction, returned as a DataTable.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTable = New System.Data.DataTable("eaMobileMove")
                    ' The table comes back empty, with its columns, when the key is absent.
                    daMain.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data table in sorted order.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataTable

        Try
            ' Keyed and sorted inside the caller's transaction.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataTableSort = New System.Data.DataTable("eaMobileMove")
                    ' Only rows with the key are returned, in sort order.
                    daMain.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataTable: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region

#Region " GetDataSet Methods "

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As System.Data.DataSet
        ' All rows inside the caller's transaction, returned as a DataSet.
        Try
            ' An unfiltered read inside the caller's transaction, returned as a DataSet.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' The rows go into the eaMobileMove table of the new DataSet.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction) As System.Data.DataSet
        Try
            ' A sorted read inside the caller's transaction, returned as a DataSet.
            Dim SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]" & _
                " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetSort = New System.Data.DataSet
                    ' The DataSet's table holds the rows in sort order.
                    daMain.Fill(GetDataSetSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter inside the caller's transaction, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' The eaMobileMove table is present and empty when nothing matches.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter with a sort inside the caller's transaction, returned as a
            ' DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The sort follows the WHERE clause and is checked first.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetSort = New System.Data.DataSet
                    ' The filtered rows arrive in sort order.
                    daMain.Fill(GetDataSetSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter inside the caller's transaction, returned as a DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value selects LIKE, and any other type selects equality.
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetLike = New System.Data.DataSet
                    ' Every match goes into the single eaMobileMove table.
                    daMain.Fill(GetDataSetLike, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter with a checked sort inside the caller's transaction, returned as a
            ' DataSet.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            ' The ORDER BY is appended only after SafeOrderBy accepts the text.
            SQL &= " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSetLikeSort = New System.Data.DataSet
                    ' The matches are returned in sort order.
                    daMain.Fill(GetDataSetLikeSort, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the data set.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet
        Try
            ' A keyed read inside the caller's transaction, returned as a DataSet.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetDataSet = New System.Data.DataSet
                    ' The eaMobileMove table is present even when the key matches nothing.
                    daMain.Fill(GetDataSet, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetDataSet: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord( _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal stTransaction As System.Data.SqlClient.SqlTransaction, _
            ByVal lngeaMobileMoveID As Int64) As System.Data.DataSet

        ' Lookup by key inside the caller's transaction, returned as a DataSet.
        Try
            ' The same keyed statement as GetDataSet with a transaction; only the error prefix
            ' differs.
            Const SQL As String = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove] " & _
                "WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecord = New System.Data.DataSet
                    ' The rows go into the eaMobileMove table of a new DataSet.
                    daMain.Fill(GetRecord, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' An equality filter inside the caller's transaction, the same query as GetDataSet
            ' with a transaction and parameters.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecord = New System.Data.DataSet
                    ' The table is empty when nothing matches.
                    daMain.Fill(GetRecord, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Get the record with column names.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataSet
        Dim SQL As String
        Dim alSql As New System.Collections.Generic.List(Of String)

        Try
            ' A LIKE filter inside the caller's transaction, the same query as GetDataSetLike with
            ' a transaction.
            SQL = "" & _
                "SELECT " & _
                "[eaMobileMoveID], " & _
                "[eaMobileMoveAssetNo], " & _
                "[eaMobileMoveSiteCode], " & _
                "[eaMobileMoveLocationCode], " & _
                "[eaMobileMoveIsConsumable], " & _
                "[eaMobileMoveQuantity], " & _
                "[eaMobileMoveFromSite], " & _
                "[eaMobileMoveFromLocation] " & _
                "FROM [eaMobileMove]"
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alSql.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alSql.Count > 0 Then
                SQL &= " WHERE " & Join(alSql.ToArray, " AND ")
            End If
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddRange(aspParams)
                Using daMain As New System.Data.SqlClient.SqlDataAdapter(cmMain)
                    GetRecordLike = New System.Data.DataSet
                    ' All matches land in the single eaMobileMove table.
                    daMain.Fill(GetRecordLike, "eaMobileMove")
                End Using
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.GetRecord: Error retrieving data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

#End Region


#Region " Delete Methods "

    ''' <summary>
    ''' Delete a record.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngeaMobileMoveID As Int64)
        ' Deletes the rows with this key on a private connection. A key that matches nothing is
        ' not an error, and the affected row count is not returned.
        Try
            ' Only the key filters the statement, so a delete can never reach rows with another
            ' key.
            Const SQL As String = "" & _
                "DELETE FROM [eaMobileMove] WHERE [eaMobileMoveID] = @eaMobileMoveID"
            Using cnMain As New System.Data.SqlClient.SqlConnection(gConnectionString)
                cnMain.Open()
                Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, cnMain)
                    ' AddWithValue binds the Int64 key as BigInt. A key that matches no row leaves
                    ' the table unchanged.
                    cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                    ' The count of deleted rows is not returned, so this call gives no way to tell
                    ' whether anything was removed.
                    cmMain.ExecuteNonQuery()
                End Using
                cnMain.Close()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' If a foreign key in another table still references this row, the server refuses the
            ' delete, and the refusal arrives here wrapped with the Delete prefix.
            Throw New System.ApplicationException("clseaMobileMove.Delete: Error deleting data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal lngeaMobileMoveID As Int64)
        ' Delete on the caller's connection, which must be open and have no pending transaction.
        Try
            Const SQL As String = "" & _
                "DELETE FROM [eaMobileMove] WHERE [eaMobileMoveID] = @eaMobileMoveID"
            ' scConnection must already be open, because ExecuteNonQuery does not open a closed
            ' connection.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                ' No transaction is attached, so under autocommit the delete is permanent when
                ' this returns.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.Delete: Error deleting data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As System.Data.SqlClient.SqlTransaction, ByVal lngeaMobileMoveID As Int64)
        ' Delete inside the caller's transaction. It becomes permanent only when the caller
        ' commits.
        Try
            Const SQL As String = "" & _
                "DELETE FROM [eaMobileMove] WHERE [eaMobileMoveID] = @eaMobileMoveID"
            ' The command is enlisted in stTransaction, which has to belong to scConnection.
            Using cmMain As New System.Data.SqlClient.SqlCommand(SQL, scConnection, stTransaction)
                cmMain.Parameters.AddWithValue("@eaMobileMoveID", lngeaMobileMoveID)
                ' Locks on the deleted rows are held until the caller commits or rolls back
                ' stTransaction, and a rollback restores the rows.
                cmMain.ExecuteNonQuery()
            End Using
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New System.ApplicationException("clseaMobileMove.Delete: Error deleting data from table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Sub

#End Region


#Region " Lookup Methods "

    ''' <summary>
    ''' Lookup a record from a datatable.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataRow
        ' Filters dtTable in memory and never calls the database. Each parameter name after the
        ' '@' must be a column of dtTable.
        Dim alSelect As New System.Collections.Generic.List(Of String)
        ' Holds the rows that dtTable.Select returns. These are dtTable's own rows, not copies, so
        ' edits to the returned row change dtTable.
        Dim drFilterRows As System.Data.DataRow()
        ' Nothing here reads from the database. The only failures are bad names, unsupported value
        ' types and filter expressions that DataTable.Select cannot parse.
        Try
            ' Each parameter adds one condition. Only its name and Value matter; its SqlDbType and
            ' size play no part.
            For Each spParam As System.Data.SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The branches are tested in this order, so a String is quoted even when it holds
                ' digits, before IsNumeric could treat it as a number.
                If TypeOf spParam.Value Is String Then
                    ' This builds a DataTable.Select expression, not SQL, with values written in
                    ' as literals. Strings are quoted, and embedded single quotes are doubled:
                    ' O'Neil becomes 'O''Neil'. The column name is the parameter name without its
                    ' first character.
                    alSelect.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Boolean values are written as the quoted text 'True' or 'False'.
                    alSelect.Add(spParam.ParameterName.Substring(1) & " = '" & CType(CBool(spParam.Value), String) & "'")
                ElseIf TypeOf spParam.Value Is System.DateTime Then
                    ' The invariant date format gives month/day/year with a 24-hour time, and
                    ' Select reads text between # signs as a date literal. The filter therefore
                    ' means the same moment whatever the current culture.
                    alSelect.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers are formatted with the invariant culture, so 2.5 becomes
                    ' "eaMobileMoveQuantity = 2.5" even where the current culture uses a decimal
                    ' comma. IsNumeric would also accept numeric strings, but strings are already
                    ' handled above.
                    alSelect.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Every other type, DBNull included, ends here with its type named in the
                    ' message. A Nothing value also reaches this line and fails on GetType before
                    ' the message is built. Both cases leave as the ApplicationException below.
                    Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' The conditions are joined with AND. With no parameters the filter is the empty
            ' string, which Select treats as no filter, so every row of dtTable qualifies.
            drFilterRows = dtTable.Select(String.Join(" AND ", alSelect.ToArray))
            ' An empty array means no row matched. Return Nothing leaves the Try at once, and no
            ' Finally runs.
            If drFilterRows Is Nothing OrElse drFilterRows.Length = 0 Then
                Return Nothing
            End If
            ' Only the first match is returned, and further matches are ignored. Nothing is
            ' returned when no row matches.
            LookupDataRowFromTable = drFilterRows(0)
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' A column name that dtTable does not have makes Select throw. That error arrives here
            ' wrapped under the LookupDataRowFromTable prefix, with the original as
            ' InnerException.
            Throw New System.ApplicationException("clseaMobileMove.LookupDataRowFromTable: Error filtering data in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Lookup table from a datatable.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter()) As System.Data.DataTable
        ' In-memory filter that returns every match as a new table instead of only the first.
        Dim alSelect As New System.Collections.Generic.List(Of String)
        ' Receives the matching rows of dtTable before they are copied.
        Dim drFilterRows As System.Data.DataRow()
        ' The loop variable for the copy step, declared outside the loop.
        Dim drFilterRow As System.Data.DataRow
        ' Receives dtTable.Clone(), which copies the columns, constraints and table name but no
        ' rows.
        Dim dtSelectTable As System.Data.DataTable
        ' Declared up front, because the For Each below reuses this variable instead of declaring
        ' its own.
        Dim spParam As System.Data.SqlClient.SqlParameter

        Try
            ' Created before the filter is built, so this table is what the method returns
            ' whenever no exception is thrown.
            dtSelectTable = dtTable.Clone()
            ' The per-type conversion rules are the same as in LookupDataRowFromTable, so the same
            ' parameters select the same rows in both.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    ' Example: @eaMobileMoveAssetNo = "A'1" becomes eaMobileMoveAssetNo = 'A''1',
                    ' which Select reads back as A'1.
                    alSelect.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' CBool followed by CType to String yields "True" or "False", and that text is
                    ' compared against the column.
                    alSelect.Add(spParam.ParameterName.Substring(1) & " = '" & CType(CBool(spParam.Value), String) & "'")
                ElseIf TypeOf spParam.Value Is System.DateTime Then
                    alSelect.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Example: an Int64 value 42 on @eaMobileMoveID gives eaMobileMoveID = 42.
                    alSelect.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' DBNull has no branch of its own, so a NULL test cannot be expressed through
                    ' this method.
                    Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Rows are copied into a new table with ImportRow, so edits to the returned rows do
            ' not reach dtTable. With no match the result is an empty DataTable, not Nothing.
            drFilterRows = dtTable.Select(String.Join(" AND ", alSelect.ToArray))
            ' When nothing matches, Select returns an empty array, so the loop adds no rows and
            ' the clone stays empty.
            If drFilterRows IsNot Nothing Then
                For Each drFilterRow In drFilterRows
                    ' ImportRow copies the current and original values together with the RowState,
                    ' so a row that was Modified in dtTable arrives Modified in the result.
                    dtSelectTable.ImportRow(drFilterRow)
                Next
            End If
        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' On any failure the partly filled dtSelectTable is discarded. The caller gets the
            ' wrapped exception, never a partial table.
            Throw New System.ApplicationException("clseaMobileMove.LookupDataTableFromTable: Error filtering data in table ""eaMobileMove"": " & exp.Message, exp)
        End Try
        Return dtSelectTable
    End Function

#End Region


#Region " Helper Methods "

    ''' <summary>
    ''' Ensure a sort expression holds only column names, separators and sort directions.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Sort text cannot be passed as a SQL parameter, so it is spliced into the statement once
        ' it passes this check. Only a comma-separated list of column names, each with an optional
        ' ASC or DESC, is accepted. For example, "eaMobileMoveSiteCode DESC,
        ' [eaMobileMoveQuantity]" passes, while text with a quote, semicolon, hyphen or
        ' parenthesis is rejected. Nothing and the empty string are rejected as well, because the
        ' pattern needs at least one name. Column names are not compared with the table here,
        ' so an unknown name passes and then fails on the server.
        If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[A-Za-z0-9_\s]+\]|[A-Za-z0-9_]+)(\.(\[[A-Za-z0-9_\s]+\]|[A-Za-z0-9_]+))*(\s+(ASC|DESC))?(\s*,\s*(\[[A-Za-z0-9_\s]+\]|[A-Za-z0-9_]+)(\.(\[[A-Za-z0-9_\s]+\]|[A-Za-z0-9_]+))*(\s+(ASC|DESC))?)*\s*$") Then
            ' Worked cases: "[eaMobileMove].[eaMobileMoveQuantity] desc" passes, since dotted
            ' names and a lowercase direction are allowed, while "eaMobileMoveQuantity DESC ASC"
            ' fails on the second direction. A bare number such as "2" also passes, because names
            ' may be digits only, and SQL Server reads it as the position of a selected column,
            ' here eaMobileMoveAssetNo. The rejected text goes into the message unchanged, and
            ' every caller in this class wraps this exception again under its own prefix.
            Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Returned as given. The check only accepts or rejects; it never trims or rewrites the
        ' expression.
        Return strOrderBy
    End Function

#End Region


End Class
