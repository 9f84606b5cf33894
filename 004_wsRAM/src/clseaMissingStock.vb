' Shared, stateless routines insert, update, read and delete eaMissingStock rows (MissingStockID,
' AssetID, MissingStockLocationID). Most operations come in three overload sets: one opens its own
' connection from ApplicationVariables.gConnectionString, one runs on a caller-owned connection,
' and one also enlists its commands in the caller's SqlTransaction so several calls commit or roll
' back together. Filtered variants turn each SqlParameter name, minus its '@', into a column for a
' SET or WHERE clause; Like variants use LIKE for string values and Sort variants append caller
' ORDER BY text. Reads return the first DataRow, a DataTable, or a DataSet whose one table is
' named eaMissingStock.
Imports System.Data.SqlClient

''' <summary>
''' This class provides procedures for working with the table "eaMissingStock"
''' </summary>
Friend NotInheritable Class clseaMissingStock


#Region " Insert "

    ''' <summary>
    ''' Inserts a row on a connection this method opens itself and returns the MissingStockID the
    ''' server generated for it. The INSERT and the identity query run as two commands on one open
    ''' connection, which is what lets the second see the first one's identity value; both commands
    ''' and the connection are disposed before returning, even when an exception escapes.
    ''' </summary>
    Friend Shared Function Insert(ByVal lngAssetID As Int64, _
                          ByVal intMissingStockLocationID As Integer) As Int64
        ' Every failure inside this block is rethrown, thread aborts unchanged and anything else
        ' wrapped, so the caller never receives an ID for an insert that did not complete.
        Try

            ' MissingStockID is left out of the column list so the server assigns it; the
            ' placeholders keep the two values out of the SQL text.
            Dim strSQL As String = "INSERT INTO [eaMissingStock] ([AssetID], [MissingStockLocationID]) VALUES (@AssetID, @MissingStockLocationID)"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' ExecuteNonQuery needs an open connection and does not open one itself, so Open
                ' must come before either command runs.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The parameter types are stated explicitly: BigInt matches the Int64 argument
                    ' and Int matches the Integer one, so nothing is inferred from the value.
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                    ' The affected-row count returned here is ignored; a failing INSERT raises a
                    ' SqlException instead, which the handler below wraps.
                    scCommand.ExecuteNonQuery()
                End Using
                ' @@IDENTITY reports the last identity value generated in the current session, so
                ' this query must run on the same still-open connection as the INSERT; a separate
                ' connection would be a different session.
                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    ' ExecuteScalar returns an Object; SQL Server types @@IDENTITY as numeric,
                    ' which arrives as Decimal, and assigning it to the function name converts it
                    ' to Int64, so an identity of 1057 arrives as 1057D and is returned as 1057L.
                    Insert = scCommand.ExecuteScalar
                End Using
                ' Closing here hands the connection back as soon as both commands are done; the
                ' enclosing Using still disposes it when an exception skips this line.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught ahead of the general handler so it passes on
            ' unchanged instead of being wrapped in an ApplicationException.
            Throw
        Catch exp As Exception
            ' All other failures, including a SqlException from the server or a failed conversion
            ' of the identity value, become an ApplicationException whose message starts with the
            ' method name and whose InnerException keeps the original error.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a row with a caller-chosen MissingStockID on a connection this method opens and
    ''' closes. Because the server normally assigns that column, the statement text itself switches
    ''' identity insertion on and off around the INSERT, so the caller needs no setup of its own.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        ' Failures are wrapped below; nothing is returned, so success is signalled only by the
        ' absence of an exception.
        Try

            ' IDENTITY_INSERT is a per-session setting that SQL Server allows ON for only one
            ' table per session at a time; the ON, the INSERT and the OFF are sent as one batch on
            ' one connection, and the trailing OFF returns the session to server-generated IDs for
            ' any later statement.
            Dim strSQL As String = "SET IDENTITY_INSERT [eaMissingStock] ON; INSERT INTO [eaMissingStock] ([MissingStockID], [AssetID], [MissingStockLocationID]) VALUES (@MissingStockID, @AssetID, @MissingStockLocationID); SET IDENTITY_INSERT [eaMissingStock] OFF"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' MissingStockID is bound as BigInt like AssetID, so the explicit key has the
                    ' same 64-bit range the other overloads return.
                    scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                    ' One ExecuteNonQuery sends the whole batch, so all three statements run in a
                    ' single round trip on the same session.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closing ends the session in which IDENTITY_INSERT was toggled; the Using
                ' disposes the connection on failure as well.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' Thread aborts pass through without being wrapped.
            Throw
        Catch exp As Exception
            ' The wrapped message uses the same text as the generated-ID overloads, so the inner
            ' exception is what tells the two cases apart.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Same insert-and-read-back as the self-contained overload, but on a connection the caller
    ''' supplies and keeps owning: it must already be open, because ExecuteNonQuery does not open
    ''' it, and it is left open afterwards. If the connection has a pending local transaction, the
    ''' overload taking the SqlTransaction is the one to call, because SqlCommand will not run
    ''' without it there.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                          ByVal lngAssetID As Int64, _
                          ByVal intMissingStockLocationID As Integer) As Int64
        ' The caller's connection is neither opened nor closed anywhere in this block.
        Try

            ' No MissingStockID column: the server assigns the key, which is read back below.
            Dim strSQL As String = "INSERT INTO [eaMissingStock] ([AssetID], [MissingStockLocationID]) VALUES (@AssetID, @MissingStockLocationID)"
            ' The command borrows the caller's connection; disposing the command at End Using does
            ' not close that connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' Row count ignored; errors surface as SqlException and are wrapped below.
                scCommand.ExecuteNonQuery()
            End Using
            ' Running on the caller's same connection keeps the INSERT and this query in one
            ' session, which @@IDENTITY needs in order to report the value just generated.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' The Decimal from ExecuteScalar is converted to Int64 on assignment to the
                ' function name.
                Insert = scCommand.ExecuteScalar
            End Using

        Catch exp As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch exp As Exception
            ' Other errors are wrapped with the method name; the caller's connection is not closed
            ' here, so after a failure it is still the caller's to clean up.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen MissingStockID on the caller's open connection. Unlike the
    ''' self-contained overload, this statement does not switch IDENTITY_INSERT, so on a column the
    ''' server generates the insert succeeds only when the caller has already set IDENTITY_INSERT ON
    ''' for eaMissingStock on this same connection; otherwise the server rejects the explicit value
    ''' and the error arrives wrapped in an ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        Try

            ' MissingStockID appears in the column list; the session's IDENTITY_INSERT state
            ' decides whether the server accepts it.
            Dim strSQL As String = "INSERT INTO [eaMissingStock] ([MissingStockID], [AssetID], [MissingStockLocationID]) VALUES (@MissingStockID, @AssetID, @MissingStockLocationID)"
            ' The command runs on the caller's connection as-is; no transaction is attached, so
            ' this overload is for connections with no pending local transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' ExecuteNonQuery requires the caller's connection to be open already.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The wrapped exception keeps the server's message, which is where an identity-insert
            ' refusal or a duplicate key would show.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-aware insert that returns the generated MissingStockID. Both commands are bound
    ''' to stTransaction, so the new row becomes permanent only when the caller commits; on rollback
    ''' the row disappears, but the ID already returned is not reissued, since SQL Server does not
    ''' roll identity increments back.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                          ByVal stTransaction As SqlTransaction, _
                          ByVal lngAssetID As Int64, _
                          ByVal intMissingStockLocationID As Integer) As Int64
        Try

            ' Same column list as the other generated-ID inserts; the server assigns
            ' MissingStockID.
            Dim strSQL As String = "INSERT INTO [eaMissingStock] ([AssetID], [MissingStockLocationID]) VALUES (@AssetID, @MissingStockLocationID)"
            ' Passing stTransaction is required: SqlCommand will not execute on a connection with
            ' a pending local transaction unless the command carries that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' The affected-row count is not checked; errors come back as exceptions.
                scCommand.ExecuteNonQuery()
            End Using
            ' The identity query also carries the transaction, for the same reason; it runs in the
            ' same session, so @@IDENTITY sees the row inserted above even before the caller
            ' commits.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' Converted from the Decimal that ExecuteScalar returns to Int64.
                Insert = scCommand.ExecuteScalar
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Wrapping leaves the transaction untouched; committing or rolling back after a
            ' failure is up to the caller.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Explicit-key insert inside the caller's transaction on the caller's open connection. As with
    ''' the plain-connection version, the text does not toggle IDENTITY_INSERT, so the caller must
    ''' have enabled it for eaMissingStock in this session before calling, and the row is kept only
    ''' if the caller commits.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        Try

            ' The explicit key is written as given; the session's IDENTITY_INSERT state decides
            ' whether the server accepts it.
            Dim strSQL As String = "INSERT INTO [eaMissingStock] ([MissingStockID], [AssetID], [MissingStockLocationID]) VALUES (@MissingStockID, @AssetID, @MissingStockLocationID)"
            ' Both connection and transaction come from the caller; this method neither commits
            ' nor rolls back, leaving that decision with the code that began the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' The connection must be open, as any connection carrying a transaction already
                ' is.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' A failure here leaves the transaction open for the caller to roll back.
            Throw New ApplicationException("clseaMissingStock.Insert: Error inserting record to table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' Overwrites AssetID and MissingStockLocationID of the row whose MissingStockID matches, on a
    ''' connection this method opens itself. If no row has that ID nothing changes and no error is
    ''' raised, because the affected-row count from ExecuteNonQuery is not checked.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        Try

            ' Both non-key columns are set every time, so a caller changing one field has to pass
            ' the current value of the other to keep it.
            Dim strSQL As String = "UPDATE [eaMissingStock] SET [AssetID] = @AssetID, [MissingStockLocationID] = @MissingStockLocationID WHERE [MissingStockID] = @MissingStockID"
            ' A fresh connection is opened and released per call, so consecutive updates through
            ' this overload do not share a transaction.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                    ' The count of updated rows, zero or more, is discarded.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Update failures are wrapped with the method name; the Using has already disposed the
            ' connection by the time this runs.
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    Friend Shared Sub Update(ByVal lngMissingStockID As Int64, _
                      ByVal ParamArray aspParams As SqlParameter())
        Dim strSQL As String
        ' Collects one "[Column] = @Column" fragment per parameter for the SET list.
        Dim alstSetParams As New List(Of String)

        ' The name checks run inside the Try, so a rejected name reaches the caller as a wrapped
        ' ApplicationException, and that happens before any connection is opened.
        Try
            ' concatenate the SET parameters
            For Each spParam As SqlParameter In aspParams
                ' Names must start with '@' because the same string is used both as the SQL
                ' placeholder and, without the '@', as the column name; a parameter named AssetID
                ' alone is rejected here.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes leading '@' characters only, so @AssetID becomes the fragment
                ' [AssetID] = @AssetID; the square brackets quote the derived column name.
                alstSetParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Fragments are joined with commas: parameters @AssetID and @MissingStockLocationID
            ' give SET [AssetID] = @AssetID, [MissingStockLocationID] = @MissingStockLocationID.
            ' With no parameters the SET list is empty, the server rejects the statement, and the
            ' SqlException comes back wrapped.
            strSQL = "UPDATE [eaMissingStock] SET " & String.Join(", ", alstSetParams.ToArray) & " WHERE [MissingStockID] = @MissingStockID"
            ' The statement is fully built before the connection opens, so a bad parameter name
            ' never costs a connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound here as BigInt; the caller's parameters are appended after
                    ' it, so a caller parameter also named @MissingStockID would be a second
                    ' parameter with the same name.
                    scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                    ' AddRange attaches the caller's own SqlParameter objects to this command;
                    ' ADO.NET lets a parameter belong to only one command's collection at a time,
                    ' so each call needs parameter objects not already attached to another
                    ' command.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Both the name-check ApplicationException and server errors are wrapped here, so a
            ' naming mistake appears as the inner exception.
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Full-row update on the caller's connection, which must already be open since ExecuteNonQuery
    ''' does not open it; the connection is left open for further work. A MissingStockID with no row
    ''' changes nothing and raises nothing.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        Try

            ' Same statement as the self-contained overload; both non-key columns are always
            ' rewritten.
            Dim strSQL As String = "UPDATE [eaMissingStock] SET [AssetID] = @AssetID, [MissingStockLocationID] = @MissingStockLocationID WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' The row count is not checked, so an unmatched ID passes silently.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The caller's connection stays open after a failure; it is not closed or reset here.
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update on the caller's open connection. The SET list is built from the
    ''' parameter names exactly as in the self-contained version, and the same rules apply: each
    ''' name needs a leading '@', at least one parameter is needed for valid SQL, and the parameter
    ''' objects become attached to this command.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal ParamArray aspParams As SqlParameter())
        Dim strSQL As String
        Dim alstSetParams As New List(Of String)

        Try
            ' concatenate the SET parameters
            For Each spParam As SqlParameter In aspParams
                ' A missing '@' stops the update before anything is sent to the caller's
                ' connection.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example @MissingStockLocationID yields [MissingStockLocationID] =
                ' @MissingStockLocationID.
                alstSetParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The key condition is appended after the joined SET list, so the statement touches at
            ' most the rows with this MissingStockID.
            strSQL = "UPDATE [eaMissingStock] SET " & String.Join(", ", alstSetParams.ToArray) & " WHERE [MissingStockID] = @MissingStockID"
            ' No transaction is attached, so this overload needs a connection without a pending
            ' local transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                ' The caller's parameters supply the SET values; MissingStockID, added just above,
                ' supplies the WHERE value.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Full-row update enlisted in the caller's transaction; the change becomes permanent only when
    ''' the caller commits and is undone by a rollback.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal lngAssetID As Int64, _
                      ByVal intMissingStockLocationID As Integer)
        Try

            Dim strSQL As String = "UPDATE [eaMissingStock] SET [AssetID] = @AssetID, [MissingStockLocationID] = @MissingStockLocationID WHERE [MissingStockID] = @MissingStockID"
            ' The transaction must accompany the command, since SqlCommand refuses to run on a
            ' connection with an uncommitted local transaction otherwise.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@MissingStockLocationID", SqlDbType.Int).Value = intMissingStockLocationID
                ' An unmatched ID updates nothing and does not fail the transaction.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Column-selective update inside the caller's transaction, combining the dynamic SET list of
    ''' the ParamArray overloads with transactional enlistment.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal lngMissingStockID As Int64, _
                      ByVal ParamArray aspParams As SqlParameter())
        Dim strSQL As String
        Dim alstSetParams As New List(Of String)

        Try
            ' concatenate the SET parameters
            For Each spParam As SqlParameter In aspParams
                ' Name validation happens before the command is created, so a bad name leaves the
                ' transaction untouched.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One fragment per parameter, for example @AssetID gives [AssetID] = @AssetID.
                alstSetParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With an empty parameter list the SET list is empty and the server rejects the
            ' statement; the error comes back wrapped and the transaction stays for the caller to
            ' handle.
            strSQL = "UPDATE [eaMissingStock] SET " & String.Join(", ", alstSetParams.ToArray) & " WHERE [MissingStockID] = @MissingStockID"
            ' The command is bound to both caller objects; no commit or rollback happens here.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@MissingStockID", SqlDbType.BigInt).Value = lngMissingStockID
                ' The key parameter is already in the collection when the caller's parameters are
                ' appended.
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.Update: Error updating record in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

#End Region

#Region " GetDataRow "

    ''' <summary>
    ''' Reads the whole table on a connection opened here and returns only its first row, or Nothing
    ''' when the table is empty. With no ORDER BY the server decides which row comes first, so which
    ''' row is returned is not fixed by this code.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' Staying Nothing is how an empty result is reported, so callers must test for it before
        ' reading fields.
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter reuses the command and its already open connection.
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' The table is disposed when the Using ends; DataTable.Dispose does not
                        ' clear the rows, so the returned row still holds its values and its Table
                        ' reference.
                        Using dtData As New DataTable("eaMissingStock")
                            ' Fill leaves an already open connection open, so the explicit Close
                            ' below still has work to do.
                            daAdaptor.Fill(dtData)
                            ' Rows beyond the first are discarded: a table of 40 rows still
                            ' returns just Rows(0).
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message names GetDataRow; the inner exception keeps the server's original error.
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Reached only when no exception occurred; drData is the first row or Nothing.
        Return drData
    End Function

    ''' <summary>
    ''' Returns the first row matching every given parameter, joined with AND, on a connection
    ''' opened here. An empty parameter list applies no filter, so the first row of the whole table
    ''' comes back; no match returns Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                ' A name without '@' is rejected before any SQL is run or any connection opened.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name, so @AssetID gives [AssetID] =
                ' @AssetID, and the bracketed text must match a real column or the server rejects
                ' the query.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example: @AssetID and @MissingStockLocationID produce WHERE [AssetID] = @AssetID AND
            ' [MissingStockLocationID] = @MissingStockLocationID; with none, the WHERE clause is
            ' left out.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects are attached to this command to supply the
                    ' placeholder values; each can belong to only one command's collection at a
                    ' time.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaMissingStock")
                            daAdaptor.Fill(dtData)
                            ' Only the first matching row is kept; with several matches the
                            ' server's row order decides which.
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Nothing here means no row matched all the parameters.
        Return drData
    End Function

    ''' <summary>
    ''' Works like the filtered GetDataRow, but a parameter whose Value is a String is compared with
    ''' LIKE, so the caller can include SQL wildcards such as % and _. Non-string values, Nothing
    ''' and DBNull among them, still use =. The first matching row is returned, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                ' Checked before the comparison operator is chosen, so an invalid name fails
                ' regardless of the value's type.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The test is on the runtime type of Value: a String such as "12%" on a parameter
                ' named @AssetID produces [AssetID] LIKE @AssetID, while an Int64 12 produces
                ' [AssetID] = @AssetID.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Every non-string value, whatever its type, gets an equality test.
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Conditions are combined with AND, so every LIKE and equality test must hold for a
            ' row to qualify.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's objects supply both the LIKE patterns and the equality values.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaMissingStock")
                            daAdaptor.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Nothing when no row satisfies all conditions.
        Return drData
    End Function

    ''' <summary>
    ''' Fetches the row with the given MissingStockID on a connection opened here, returning it or
    ''' Nothing when no row has that key; if several rows share the value, only the first is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngMissingStockID As Int64) As DataRow
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers SqlDbType.BigInt from the Int64 argument, matching the
                    ' explicit typing used by the insert and update methods.
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaMissingStock")
                            daAdaptor.Fill(dtData)
                            ' An unknown key leaves the table empty, so drData stays Nothing.
                            If dtData.Rows.Count > 0 Then
                                drData = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' The row or Nothing; callers distinguish "not found" by the Nothing.
        Return drData
    End Function

#End Region

#Region " GetDataTable "

    ''' <summary>
    ''' Loads every row of eaMissingStock into a new DataTable named eaMissingStock, using a
    ''' connection opened here. An empty table still comes back with its three columns, since Fill
    ''' creates the schema from the result set even when it has no rows.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtData As DataTable   ' this is the datatable that will be returned to the calling procedure.

        Try
            ' The column list is fixed, so the returned table always has exactly these three
            ' columns in this order.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                ' Closing releases the connection as soon as the data is in memory; the table
                ' needs no open connection afterwards.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The message carries the GetDataTable name for every DataTable overload, sorted and
            ' filtered ones included.
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' dtData is assigned inside the Try; every failure path throws, so this return only runs
        ' after a successful Fill.
        Return dtData
    End Function

    ''' <summary>
    ''' Loads every row in the order given by strOrderBy, on a connection opened here. A value that
    ''' is Nothing or only whitespace is treated like an empty string, so the rows then come back in
    ''' whatever order the server chooses.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            ' strOrderBy is appended as raw SQL text, not bound as a parameter. It must be a valid
            ' ORDER BY list such as "[AssetID] DESC, [MissingStockID]". An empty string leaves out the
            ' ORDER BY.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            ' The ORDER BY text has already been merged into strSQL before the connection opens.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Errors in the ORDER BY text, such as an unknown column, come back here wrapped, with
            ' the server message inside.
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns a DataTable of every row that equals all given parameters, joined with AND, on a
    ''' connection opened here; zero parameters return the whole table and no match returns an empty
    ''' table with the columns in place.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                ' Checked before the name is turned into a column, since the placeholder needs the
                ' '@'.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends; @MissingStockLocationID gives
                ' [MissingStockLocationID] = @MissingStockLocationID.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' VB's Join combines the fragments with AND; the clause is left out entirely when
            ' there are none, rather than producing a bare WHERE.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The values come from the caller's parameter objects, which stay attached to
                    ' this command after the call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' An empty table, never Nothing, when nothing matches.
        Return dtData
    End Function
    ''' <summary>
    ''' Equality filter plus caller-supplied ordering.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' The clauses are built in the order SQL requires: SELECT, then WHERE from the parameters,
        ' then ORDER BY from strOrderBy; the table or an exception is the result.
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Example: @AssetID with strOrderBy "[MissingStockLocationID]" gives ... WHERE
            ' [AssetID] = @AssetID ORDER BY [MissingStockLocationID].
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' ORDER BY must follow WHERE, so this append comes second; a strOrderBy that is
            ' Nothing, empty or whitespace adds nothing.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Failures from either clause are wrapped under the GetDataTable name.
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns every row matching all parameters as a DataTable, comparing String values with LIKE
    ''' and all others with =, on a connection opened here; no parameters means no filter.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A String Value switches this column to LIKE, so a pattern such as "%5" matches
                ' text ending in 5, while an Integer 5 compares for equality.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including numbers and dates, use exact equality.
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Mixed conditions are joined with AND, so for example [AssetID] = @AssetID AND
            ' [MissingStockLocationID] LIKE @MissingStockLocationID is possible.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function
    ''' <summary>
    ''' Combines the LIKE-for-strings filter with caller ordering; the WHERE clause is appended
    ''' before the ORDER BY text, and a blank strOrderBy leaves the order to the server.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values choose LIKE; every other type chooses =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' The WHERE clause goes in first so the ORDER BY can follow it.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended last so ORDER BY follows the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns, as a DataTable, the rows whose MissingStockID equals the argument, using a
    ''' connection opened here; an unknown ID gives an empty table with its columns rather than
    ''' Nothing, unlike GetDataRow.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' BigInt is inferred from the Int64 argument.
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Zero or more rows; the caller checks Rows.Count to tell whether the key exists.
        Return dtData
    End Function

    ''' <summary>
    ''' Key lookup with an ORDER BY appended after the WHERE clause; since all returned rows share
    ''' one MissingStockID, the ordering matters only when that value occurs more than once.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try

            ' A blank strOrderBy leaves out ORDER BY; otherwise its text follows WHERE
            ' [MissingStockID] = @MissingStockID directly.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a datatable in memory
                        dtData = New DataTable("eaMissingStock")
                        ' now add data to the in-memory table with the adaptor
                        daAdaptor.Fill(dtData)
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Loads the whole table into a new DataSet on a connection opened here; the rows land in a
    ''' table named eaMissingStock, reachable as Tables("eaMissingStock") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter fills a DataSet instead of a bare DataTable, so the result can
                    ' be merged with or related to other tables by the caller.
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                ' The DataSet keeps the data after the connection is closed.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' A DataSet with one table, empty when the database table is empty.
        Return dsData
    End Function
    ''' <summary>
    ''' Whole-table DataSet ordered by strOrderBy; Nothing or whitespace leaves out ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            ' The ORDER BY text is appended only when strOrderBy has visible characters.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet version of the equality filter: every parameter name, minus '@', becomes a column
    ''' compared with =, all joined with AND, and the result fills the table eaMissingStock inside a
    ''' new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                ' Rejected names never reach the server.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example @AssetID gives the condition [AssetID] = @AssetID.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means no WHERE clause and therefore the whole table.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects become attached to this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' DataSet with equality filter and ordering; the WHERE clause comes first, then ORDER BY when
    ''' strOrderBy is not blank.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions combined with AND.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended after WHERE, as SQL requires.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet filled with rows matching every parameter, using LIKE for String values and = for
    ''' others, on a connection opened here.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The runtime type of Value picks the operator for each column independently.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' All conditions must hold; none gives the whole table.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' DataSet version of the LIKE filter with ordering appended after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE so their wildcards take effect; others use =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Blank strOrderBy leaves the server's order in place.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' DataSet holding the rows whose MissingStockID equals the argument, on a connection opened
    ''' here; an unknown key leaves its eaMissingStock table empty.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The Int64 argument binds as BigInt.
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Check Tables("eaMissingStock").Rows.Count to tell whether the key was found.
        Return dsData
    End Function

    ''' <summary>
    ''' Key lookup into a DataSet with optional ordering appended after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try

            ' A blank strOrderBy leaves out ORDER BY; otherwise its text follows the key condition
            ' directly.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Runs the same key lookup as GetDataSet(Int64) and returns the same shape: a DataSet whose
    ''' eaMissingStock table holds the rows with that MissingStockID, possibly none. Only the method
    ''' name in an error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' BigInt inferred from the Int64 key.
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Empty table inside the DataSet when the key is unknown.
        Return dsData
    End Function

    ''' <summary>
    ''' Same filter building and result shape as GetDataSet(ParamArray); errors are reported under
    ''' the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Column name from the parameter name without '@'.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters returns every row.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSetLike: String values are matched with LIKE, other values with =; errors
    ''' name GetRecord.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator is chosen per parameter from the runtime type of its value.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daAdaptor As New SqlDataAdapter(scCommand)
                        ' create a dataset in memory
                        dsData = New DataSet()
                        ' now add data to the in-memory dataset with the adaptor
                        ' this automatically creates as datatable named "eaMissingStock"
                        daAdaptor.Fill(dsData, "eaMissingStock")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Returns the first row of the whole table using the caller's connection. Fill opens the
    ''' connection itself if it is closed and closes it again afterwards, but leaves an already open
    ''' connection open, so either state works and is kept. If a local transaction is pending on the
    ''' connection, the overload taking the transaction is needed instead.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' The command borrows the caller's connection; disposing it does not close that
            ' connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        ' Fill restores the connection to the open or closed state it was in
                        ' before the call.
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Nothing when the table has no rows.
        Return drData
    End Function

    ''' <summary>
    ''' First row matching all parameters, on the caller's connection; the filter is built as in the
    ''' self-contained overload, and an empty parameter list applies no filter.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                ' The check runs before any command uses the caller's connection.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example @AssetID gives [AssetID] = @AssetID.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' AND joins the conditions; no conditions means no WHERE clause.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached to this command and cannot then be
                ' added to another command's collection.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' First row matching the parameters on the caller's connection, with LIKE for String values
    ''' and = otherwise; Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A String value enables wildcard matching for that column only.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' All conditions joined with AND.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Row with the given MissingStockID, read on the caller's connection, which Fill opens and
    ''' closes when it was closed; Nothing when absent.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataRow
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt inferred from the Int64 key.
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' The first matching row or Nothing.
        Return drData
    End Function

    ''' <summary>
    ''' Whole table into a new DataTable on the caller's connection; Fill leaves the connection in
    ''' the open or closed state it had before.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtData As DataTable   ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' No transaction is attached, so a connection with a pending local transaction needs
            ' the transaction overload.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Assigned only after a successful Fill; failures throw before this point.
        Return dtData
    End Function

    ''' <summary>
    ''' strOrderBy comes before the connection, the parameter order every Sort overload uses;
    ''' otherwise this matches GetDataTable(SqlConnection) with an optional ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            ' Nothing, empty or whitespace strOrderBy gives the plain SELECT.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Equality-filtered DataTable on the caller's connection; Fill handles a closed connection, so
    ''' it need not be opened first.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Column name from the parameter name without '@'.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means the whole table.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Caller's parameter objects supply the values and stay attached to this command.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function
    ''' <summary>
    ''' Equality filter plus ORDER BY on the caller's connection; WHERE is appended before ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions joined with AND.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' The ordering text follows the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' LIKE-for-strings filter into a DataTable, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE, everything else uses =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function
    ''' <summary>
    ''' LIKE-for-strings filter with ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The operator is chosen from the type of each parameter's value.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended after WHERE; blank text leaves the order to the server.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Key lookup into a DataTable on the caller's connection; an unknown ID yields an empty table
    ''' rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt inferred from the Int64 key.
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' Zero or more rows with the given key.
        Return dtData
    End Function

    ''' <summary>
    ''' Key lookup with optional ordering on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try

            ' ORDER BY text follows the key condition only when strOrderBy is not blank.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Whole table into a DataSet on the caller's connection; the single table inside is named
    ''' eaMissingStock.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' No transaction is attached to the command.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Whole-table DataSet with optional ordering on the caller's connection; strOrderBy comes
    ''' first, as in every Sort overload.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            ' Blank strOrderBy leaves out the ORDER BY clause.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection; the parameters become AND-joined
    ''' conditions on the columns they name.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example @MissingStockLocationID gives [MissingStockLocationID] =
                ' @MissingStockLocationID.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Caller's parameter objects are attached to this command.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' Equality-filtered, ordered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' WHERE first, since ORDER BY must come after it.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended only when strOrderBy has visible characters.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' LIKE-for-strings filtered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values turn on wildcard matching for their column.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' LIKE-for-strings filtered, ordered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each parameter's value type picks LIKE or =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Ordering follows the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Key lookup into a DataSet on the caller's connection; an unknown key leaves its table empty.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The Int64 key binds as BigInt.
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Key lookup into a DataSet with optional ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try

            ' ORDER BY appended only for non-blank strOrderBy.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same key lookup and result shape as GetDataSet(SqlConnection, Int64); only the method name
    ''' in error messages differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt inferred from the Int64 key.
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSet(SqlConnection, ParamArray) under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Column name from the parameter name without '@'.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSetLike(SqlConnection, ParamArray) under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE, others =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' First row of the whole table, read inside the caller's transaction; because the read shares
    ''' that transaction it sees rows the transaction has inserted or changed but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' The command must carry the transaction, or SqlCommand refuses to run on the
            ' connection while the transaction is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        ' Rows beyond the first are discarded; without ORDER BY the server picks
                        ' which comes first.
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' First row matching all parameters, read inside the caller's transaction so uncommitted
    ''' changes of that transaction are visible.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' Connection and transaction both come from the caller; nothing is committed or rolled
            ' back here.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's parameter objects become attached to this command.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' First row matching the parameters with LIKE for String values, read inside the caller's
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drData As DataRow = Nothing      ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The runtime type of each value picks LIKE or =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' The transaction is attached so the query can run while the transaction is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return drData
    End Function

    ''' <summary>
    ''' Row with the given MissingStockID read inside the caller's transaction, so a row inserted
    ''' earlier in the same transaction is found before commit; Nothing when absent.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64) As DataRow
        Dim drData As DataRow = Nothing   ' this is the datarow that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            ' Both caller objects are bound to the command.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaMissingStock")
                        daAdaptor.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataRow: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        ' The row or Nothing.
        Return drData
    End Function

    ''' <summary>
    ''' Whole table into a DataTable, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtData As DataTable   ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' The transaction must be attached for the command to run while it is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Whole table in strOrderBy order, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            ' Blank strOrderBy leaves out ORDER BY.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Equality-filtered DataTable read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Column name from the parameter name without '@'.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' The command carries the caller's transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function
    ''' <summary>
    ''' Equality-filtered, ordered DataTable read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' WHERE before ORDER BY, as SQL requires.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended only for non-blank strOrderBy.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' LIKE-for-strings filtered DataTable read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values get LIKE, other types =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' The transaction lets the query see the caller's uncommitted changes.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function
    ''' <summary>
    ''' LIKE-for-strings filtered, ordered DataTable inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Operator chosen per parameter from the value's type.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Ordering appended after the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Key lookup into a DataTable inside the caller's transaction; an unknown key gives an empty
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            ' Both the connection and the transaction come from the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Key lookup with optional ordering inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64) As DataTable
        Dim dtData As DataTable ' this is the datatable that will be returned to the calling procedure.

        Try

            ' ORDER BY text follows the key condition only when strOrderBy is not blank.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a datatable in memory
                    dtData = New DataTable("eaMissingStock")
                    ' now add data to the in-memory table with the adaptor
                    daAdaptor.Fill(dtData)
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataTable: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dtData
    End Function

#End Region

#Region " GetDataSet "

    ''' <summary>
    ''' Whole table into a DataSet, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"
            ' The transaction is attached so the command can run while it is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Whole-table DataSet in strOrderBy order, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            ' Blank strOrderBy leaves out ORDER BY.
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example @AssetID gives [AssetID] = @AssetID.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' Caller's connection and transaction; no commit happens here.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' Equality-filtered, ordered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Conditions joined with AND before any ordering.
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' Appended only when strOrderBy has visible characters.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' LIKE-for-strings filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values enable wildcards for their column.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' The command carries the caller's transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function
    ''' <summary>
    ''' LIKE-for-strings filtered, ordered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                       ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The type of each value picks LIKE or =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")
            ' ORDER BY follows WHERE.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Key lookup into a DataSet inside the caller's transaction; an unknown key leaves its table
    ''' empty.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            ' Both caller objects are bound to the command.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetDataSet: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSet(SqlConnection, SqlTransaction, Int64) under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            ' The transaction is attached so uncommitted rows of that transaction are visible.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSet(SqlConnection, SqlTransaction, ParamArray) under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Column name from the parameter name without '@'.
                alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' The command carries the caller's transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSetLike(SqlConnection, SqlTransaction, ParamArray) under the GetRecord name.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                       ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Dim dsData As DataSet     ' this is the dataset that will be returned to the calling procedure.

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim alstParams As New List(Of String)

            strSQL = "SELECT [MissingStockID], [AssetID], [MissingStockLocationID] FROM [eaMissingStock]"

            ' concatenate the WHERE parameters
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values use LIKE, others =.
                If TypeOf spParam.Value Is String Then
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    alstParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If alstParams.Count > 0 Then strSQL &= " WHERE " & Join(alstParams.ToArray, " AND ")

            ' Connection and transaction both from the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdaptor As New SqlDataAdapter(scCommand)
                    ' create a dataset in memory
                    dsData = New DataSet()
                    ' now add data to the in-memory dataset with the adaptor
                    ' this automatically creates as datatable named "eaMissingStock"
                    daAdaptor.Fill(dsData, "eaMissingStock")
                End Using
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clseaMissingStock.GetRecord: Error retrieving data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

        Return dsData
    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Deletes the row with the given MissingStockID on a connection opened here; an ID with no row
    ''' deletes nothing and raises no error, since the affected count is not checked.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngMissingStockID As Int64)
        Try

            ' Only the row or rows with this exact key are removed.
            Dim strSQL As String = "DELETE FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue binds the Int64 as BigInt.
                    scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                    scCommand.ExecuteNonQuery()
                End Using
                ' The delete is committed as soon as ExecuteNonQuery returns, since no transaction
                ' is involved.
                scConnection.Close()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Failures such as a blocking reference from another table come back wrapped with the
            ' method name.
            Throw New ApplicationException("clseaMissingStock.Delete: Error deleting data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Delete on the caller's connection, which must be open because ExecuteNonQuery does not open
    ''' it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngMissingStockID As Int64)
        Try

            Dim strSQL As String = "DELETE FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                ' The removed-row count is discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' The caller's connection stays open after a failure.
            Throw New ApplicationException("clseaMissingStock.Delete: Error deleting data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

    ''' <summary>
    ''' Delete enlisted in the caller's transaction; the row is removed permanently only when the
    ''' caller commits and is restored by a rollback.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMissingStockID As Int64)
        Try

            Dim strSQL As String = "DELETE FROM [eaMissingStock] WHERE [MissingStockID] = @MissingStockID"
            ' The transaction must be attached for the command to run while it is pending.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@MissingStockID", lngMissingStockID)
                scCommand.ExecuteNonQuery()
            End Using

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' A failure leaves the transaction for the caller to roll back.
            Throw New ApplicationException("clseaMissingStock.Delete: Error deleting data from table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Sub

#End Region

#Region " LookupDataRowFromTable "

    ''' <summary>
    ''' Filters a DataTable already in memory, with no database access, and returns its first
    ''' matching row or Nothing. The parameters are turned into a DataTable.Select expression,
    ''' ADO.NET expression syntax rather than SQL, joined with AND; each value is written into the
    ''' expression as literal text according to its type.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
                                           ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Holds one "Column = literal" condition per parameter.
        Dim alstParams As New List(Of String)

        ' Any error while building or evaluating the filter, including an unknown column name, is
        ' wrapped below.
        Try
            ' Each parameter's Value decides how it is written; the name minus its first character
            ' is the column.
            For Each spParam As SqlParameter In aspParams
                ' Substring(1) below drops the first character unconditionally, so it has to be
                ' '@' for the column name to come out right.
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings are quoted with single quotes and any embedded quote doubled, so the
                ' value it's becomes 'it''s' and cannot end the literal early.
                If TypeOf spParam.Value Is String Then
                    ' NOTE: SELECT statements do not need "N" formatting for unicode strings
                    alstParams.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' CBool followed by string concatenation writes True or False, so the
                    ' condition reads Column = 'True' or Column = 'False'.
                    alstParams.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are formatted with the invariant culture's general pattern and wrapped
                    ' in #, the date-literal delimiter Select expects, so the text does not depend
                    ' on the thread's culture.
                    alstParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers use the invariant culture, so 3.5 is written as Column = 3.5 even
                    ' under a culture whose decimal separator is a comma, where it would become
                    ' 3,5 and break the expression.
                    alstParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type is refused, naming the type and column; DBNull reaches this
                    ' branch because it is neither String, Boolean, Date nor numeric, and a
                    ' Nothing value fails while building the message, both ending up wrapped
                    ' below.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select with an empty string returns every row, so calling with no parameters yields
            ' the table's first row. Example: @AssetID = 42 and @MissingStockLocationID = 3 give
            ' the filter AssetID = 42 AND MissingStockLocationID = 3.
            Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", alstParams.ToArray()))

            ' No match returns Nothing rather than throwing.
            If (drRows Is Nothing OrElse drRows.Length = 0) Then
                Return Nothing
            End If

            ' The returned row belongs to dtTable itself, so editing it edits the caller's table.
            Return drRows(0)

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Errors are reported under the LookupDataRowFromTable name with the original
            ' exception inside.
            Throw New ApplicationException("clseaMissingStock.LookupDataRowFromTable: Error filtering data in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Function

#End Region

#Region " LookupDataTableFromTable "

    ''' <summary>
    ''' Returns a new DataTable with the same columns as dtTable holding copies of every row that
    ''' satisfies the parameters, using the same Select expression rules as LookupDataRowFromTable;
    ''' dtTable is read but not altered.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
                                             ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Dim alstParams As New List(Of String)

        Try
            ' Clone copies the schema, columns and constraints, but no rows, giving an empty table
            ' of the same shape; no match therefore returns this empty table, not Nothing.
            Dim dtFiltered As DataTable = dtTable.Clone()

            ' Each parameter adds one AND-joined condition; the name minus its first character is
            ' the column.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Same literal formatting as the single-row lookup: quoted strings with doubled
                ' quotes, 'True' or 'False' for booleans, #...# dates and invariant-culture
                ' numbers.
                If TypeOf spParam.Value Is String Then
                    ' NOTE: SELECT statements do not need "N" formatting for unicode strings
                    alstParams.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    alstParams.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    alstParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    alstParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Unsupported types, DBNull included, stop the whole lookup with an exception
                    ' rather than being skipped.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' An empty parameter list gives an empty filter, which selects every row, so the
            ' result is a full copy of dtTable.
            Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", alstParams.ToArray()))
            ' Each selected row is copied rather than moved, so dtTable keeps all its rows.
            If drRows IsNot Nothing Then
                For Each drRow As DataRow In drRows
                    ' ImportRow copies the row's values and RowState into dtFiltered, so the
                    ' returned rows are independent of dtTable and changing them leaves the
                    ' caller's table alone.
                    dtFiltered.ImportRow(drRow)
                Next
            End If

            ' Rows appear in the order Select returned them.
            Return dtFiltered

        Catch exp As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            ' Errors are reported under the LookupDataTableFromTable name with the original
            ' exception inside.
            Throw New ApplicationException("clseaMissingStock.LookupDataTableFromTable: Error filtering data in table ""eaMissingStock"": " & exp.Message, exp)
        End Try

    End Function

#End Region

#Region " UpdateAssetID "

    ''' <summary>
    ''' Moves every eaMissingStock row from one AssetID to another in a single statement on the
    ''' caller's connection, which must be open. It has no Try block, so a SqlException reaches the
    ''' caller unwrapped, and it takes no transaction, so on a connection with a pending local
    ''' transaction SqlCommand refuses to run it.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(ByVal scConnection As SqlConnection, _
                                    ByVal lngAssetID As Int64, _
                                    ByVal lngNewAssetID As Int64)
        ' Every row whose AssetID equals @AssetID is rewritten, and nothing changes when none
        ' match. Example: three rows with AssetID 10 and a call with 10 and 25 leave all three at
        ' 25.
        Dim strSQL As String = "UPDATE eaMissingStock SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"
        Using scCommand As New SqlCommand(strSQL, scConnection)
            ' Both values bind as BigInt through AddWithValue; the order of adding does not matter
            ' because SqlClient matches placeholders by name.
            scCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
            scCommand.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            ' The number of rows moved is not returned to the caller.
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

#End Region

End Class
