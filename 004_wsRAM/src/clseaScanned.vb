' Provides Shared data-access routines for the eaScanned table, whose rows hold a ScannedID Guid
' key, a ScannedMachine text, an AssetID number and a ScannedIsCheckOut flag. Most database
' operations come in three forms. One opens and closes its own connection from gConnectionString.
' One runs on a connection the caller supplies. One also enlists in the caller's SqlTransaction.
' Filtered reads turn each SqlParameter name into a column test joined with AND, the Like variants
' switch string values to LIKE, and the Sort variants append an ORDER BY text that CheckOrderBy
' must accept first. Failures are rethrown as ApplicationException with the original as
' InnerException, except ThreadAbortException and the unwrapped UpdateAssetID.
Imports ApplicationVariables
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Globalization

''' <summary>
''' Holds no fields and every member is Shared. All state therefore lives in the database, in the
''' shared gConnectionString, or in the connection and transaction objects callers pass in. Calls
''' made on different threads do not share anything inside this class.
''' </summary>
Friend NotInheritable Class clseaScanned

#Region "Insert data into eaScanned"

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <returns>The guidScannedID of the inserted record.</returns>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Function Insert(strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?) As Guid
        ' The key is generated on the client. The new Guid is stored in the function's return
        ' value before any database work, so the same value goes into @ScannedID and back to the
        ' caller. If the insert fails, the exception leaves the method and the caller never
        ' receives the Guid.
        Try
            ' Every column is named, so the row's values come only from these four parameters. A
            ' Nothing argument stores an explicit NULL rather than any column default the table
            ' may define.
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"
            Insert = Guid.NewGuid

            ' Opens a private connection for this single statement. The Using block disposes it
            ' even when ExecuteNonQuery throws, so the caller never has a connection to clean up.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The key is sent typed as UniqueIdentifier, so no string conversion or
                    ' culture formatting is involved.
                    scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = Insert

                    ' SqlClient treats a parameter whose Value is Nothing as not supplied and the
                    ' statement would fail. A Nothing string is therefore replaced with
                    ' DBNull.Value, which stores NULL.
                    If strScannedMachine Is Nothing Then
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                    End If

                    ' A Decimal? without a value maps to NULL. Otherwise the number is sent as
                    ' SqlDbType.Decimal, with precision and scale left for SqlClient to infer from
                    ' the value.
                    If decAssetID.HasValue = False Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    ' Three-state flag: Nothing stores NULL, True stores 1 and False stores 0 in
                    ' the bit column.
                    If blnScannedIsCheckOut.HasValue = False Then
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                    End If

                    ' The affected-row count is discarded. A key clash or any other constraint
                    ' violation surfaces here as a SqlException and is wrapped by the catch below.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is instead of being wrapped, so abort
            ' handling still sees its own type. This catch must stay ahead of the general
            ' Exception catch, which would otherwise take it first.
            Throw
        Catch ex As Exception
            ' Any other failure, connection errors included, becomes an ApplicationException. Its
            ' message carries the method name and the original text, and the original stays as
            ' InnerException for callers that need the SqlException details.
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <param name="guidScannedID">The ScannedID to use in the inserted record.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Insert(guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Same insert as the Guid-returning overload, but the caller chooses the key and so knows
        ' the ScannedID before the row exists. Nothing here checks whether that Guid is already in
        ' use; any rejection comes from the database itself.
        Try
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"

            ' Own connection, opened and disposed around this one statement exactly as in the
            ' overload that generates its key.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The caller's Guid is written unchanged; it is both the stored key and the
                    ' value later overloads of GetDataRow, Update and Delete look the row up by.
                    scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                    ' Same Nothing-to-NULL rule as the other Insert overloads. Each overload
                    ' builds its own parameter list, so all six must be changed together if a
                    ' column is added or retyped.
                    If strScannedMachine Is Nothing Then
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                    End If

                    If decAssetID.HasValue = False Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    If blnScannedIsCheckOut.HasValue = False Then
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                    End If

                    ' Without a transaction on this private connection, the insert is committed as
                    ' soon as the statement completes.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Explicit Close before the Using ends; the Using still disposes the connection on
                ' every path, including when an exception leaves early.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Message and wrapping match the Guid-returning overload, so callers can handle every
            ' Insert failure the same way.
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <returns>The guidScannedID of the inserted record.</returns>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Function Insert(scConnection As SqlConnection, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?) As Guid
        ' Runs on a connection the caller owns. It must already be open, since this method neither
        ' opens nor closes it, and it stays open for further calls afterwards. The generated Guid
        ' is returned the same way as in the first overload.
        Try
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"
            Insert = Guid.NewGuid

            ' Only the command is disposed here; the connection outlives the call. If the
            ' connection has a pending local transaction, SqlClient refuses a command without that
            ' transaction, so use the transaction overload in that case.
            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = Insert

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' With no transaction attached, the insert commits on its own, whatever the caller
                ' later does on the same connection.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <param name="guidScannedID">The ScannedID to use in the inserted record.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Insert(scConnection As SqlConnection, guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Caller-owned open connection and caller-chosen key, so both preconditions of the two
        ' previous overloads apply here at once.
        Try
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"

            ' The command borrows scConnection; disposing the command at End Using does not close
            ' the connection.
            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' A failed insert leaves the caller's connection open and usable; only the wrapped
                ' exception reports the error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <returns>The guidScannedID of the inserted record.</returns>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?) As Guid
        ' Transaction form: the command is enlisted in stTransaction, so the new row becomes
        ' permanent only when the caller commits and disappears on rollback. The Guid is returned
        ' either way, so after a rollback it names no stored row.
        Try
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"
            Insert = Guid.NewGuid

            ' stTransaction must belong to scConnection; SqlClient rejects a transaction from
            ' another connection when the command executes.
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = Insert

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' A failure here does not roll the transaction back. The wrapped exception reaches
                ' the caller, who decides whether to roll back or carry on.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into eaScanned table
    ''' </summary>
    ''' <param name="guidScannedID">The ScannedID to use in the inserted record.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Transaction form with a caller-chosen key. The row and its key exist for other sessions
        ' only after the caller commits.
        Try
            Const cSQL As String = "INSERT INTO [eaScanned] ([ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut]) VALUES (@ScannedID, @ScannedMachine, @AssetID, @ScannedIsCheckOut)"

            ' Connection and transaction both stay owned by the caller; only the command object is
            ' created and disposed here.
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' Executed inside the caller's transaction, so later statements in that
                ' transaction see this row before the commit.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Insert: Error inserting record to table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Update record in eaScanned"

    ''' <summary>
    ''' Update a record in eaScanned table by guidScannedID.
    ''' </summary>
    ''' <param name="guidScannedID">The value of the key field, guidScannedID, for the record to be updated.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Update(guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Overwrites all three non-key columns of the row whose ScannedID matches. A Nothing
        ' argument writes NULL rather than leaving the column unchanged, so callers pass the
        ' current values for columns that should keep them. The ParamArray overload writes only
        ' chosen columns.
        Try
            ' A key that matches no row is not an error: the UPDATE affects zero rows and the
            ' method returns normally.
            Const cSQL As String = "UPDATE [eaScanned] SET [ScannedMachine] = @ScannedMachine, [AssetID] = @AssetID, [ScannedIsCheckOut] = @ScannedIsCheckOut WHERE [ScannedID] = @ScannedID"

            ' Private connection per call, closed by the Using block; two consecutive Update calls
            ' therefore run as separate, separately committed statements.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' @ScannedID appears only in the WHERE clause, so this method never changes a
                    ' row's key.
                    scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                    If strScannedMachine Is Nothing Then
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                    End If

                    If decAssetID.HasValue = False Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    If blnScannedIsCheckOut.HasValue = False Then
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                    End If

                    ' The row count is discarded, so callers cannot tell from this method whether
                    ' any row was actually updated.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(guidScannedID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            ' Collects one "[Column] = @Column" fragment per parameter, in the order the caller
            ' passed them.
            Dim lstFields As New List(Of String)
            ' Give a parameter DBNull.Value to write NULL. A Value of Nothing counts as not
            ' supplied and the server rejects the statement.
            For Each spParam As SqlParameter In aspParams
                ' A name without @ is rejected before any SQL is built, because the name serves
                ' both as placeholder and, after trimming, as column. The ApplicationException
                ' thrown here is caught below and wrapped a second time.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' TrimStart removes the leading @ for the bracketed column name, while the
                ' untrimmed name stays as the placeholder bound to the parameter's value.
                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the SET list is empty and the statement is invalid. The server
            ' then rejects it, and the caller receives the wrapped SqlException.
            Dim strSql As String = ("UPDATE [eaScanned] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ScannedID] = @ScannedID")

            ' The connection is opened only after the SQL text is complete, so a bad parameter
            ' name fails without touching the database.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The key is typed explicitly here, while the caller's parameters keep
                    ' whatever SqlDbType and value they were created with.
                    scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID
                    ' AddRange attaches the caller's own SqlParameter objects to this command. A
                    ' SqlParameter can belong to only one parameter collection, so those instances
                    ' cannot be passed to another command afterwards; build fresh ones for each
                    ' call.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in eaScanned table by guidScannedID.
    ''' </summary>
    ''' <param name="scConnection">An opened connection to use for this update routine.</param>
    ''' <param name="guidScannedID">The value of the key field, guidScannedID, for the record to be updated.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Update(scConnection As SqlConnection, guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Full three-column update on a connection the caller has opened and keeps open. With no
        ' transaction attached, the change commits immediately.
        Try
            Const cSQL As String = "UPDATE [eaScanned] SET [ScannedMachine] = @ScannedMachine, [AssetID] = @AssetID, [ScannedIsCheckOut] = @ScannedIsCheckOut WHERE [ScannedID] = @ScannedID"

            ' If scConnection carries a pending local transaction, this command is refused; the
            ' transaction overload below must be used instead.
            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' Zero matching rows is silent here as well; the only signal of failure is an
                ' exception.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update on the caller's open connection. SQL is built from parameter names just as in
    ''' the self-connecting ParamArray overload, and the connection is left open for the caller.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, guidScannedID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim lstFields As New List(Of String)
            ' The check runs for every parameter before the command exists, so one bad name aborts
            ' the whole update with nothing sent.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = ("UPDATE [eaScanned] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ScannedID] = @ScannedID")

            ' Command bound to the caller's connection; the Using disposes only the command.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in eaScanned table by guidScannedID.
    ''' </summary>
    ''' <param name="scConnection">An opened connection to use for this update routine.</param>
    ''' <param name="stTransaction">The transaction in whose scope to run this update routine.</param>
    ''' <param name="guidScannedID">The value of the key field, guidScannedID, for the record to be updated.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid, strScannedMachine As String, decAssetID As Decimal?, blnScannedIsCheckOut As Boolean?)
        ' Full update inside the caller's transaction. The new values are visible to other
        ' sessions only after commit, and a rollback restores the previous values.
        Try
            Const cSQL As String = "UPDATE [eaScanned] SET [ScannedMachine] = @ScannedMachine, [AssetID] = @AssetID, [ScannedIsCheckOut] = @ScannedIsCheckOut WHERE [ScannedID] = @ScannedID"

            ' The transaction must be the one open on scConnection; otherwise SqlClient refuses to
            ' run the command.
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID

                If strScannedMachine Is Nothing Then
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedMachine", SqlDbType.NVarChar).Value = strScannedMachine
                End If

                If decAssetID.HasValue = False Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If blnScannedIsCheckOut.HasValue = False Then
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ScannedIsCheckOut", SqlDbType.Bit).Value = blnScannedIsCheckOut
                End If

                ' Failure does not roll back stTransaction; the caller receives the wrapped
                ' exception and chooses what to do with the transaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. Columns are taken from the parameter names,
    ''' so only the named columns change, and only permanently once the caller commits.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid, ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim lstFields As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = ("UPDATE [eaScanned] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [ScannedID] = @ScannedID")

            ' Same assembly as the other ParamArray updates: key parameter first, then the
            ' caller's parameters, which are then held by this command's collection.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.Add("@ScannedID", SqlDbType.UniqueIdentifier).Value = guidScannedID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Update: Error updating record in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Get data from eaScanned"

    ''' <summary>
    ''' Accept only column names with an optional ASC or DESC as the sort order.
    ''' </summary>
    Private Shared Function CheckOrderBy(strOrderBy As String) As String
        ' Each sort term is an optional qualifier ending in a dot, then a name of word characters
        ' with optional brackets, then an optional ASC or DESC; terms are separated by commas, and
        ' surrounding spaces are allowed. "AssetID DESC, [ScannedMachine]" and
        ' "eaScanned.ScannedID asc" pass, while "LEN(ScannedMachine)" fails on its parentheses.
        Const cPattern As String = "^\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?(\s*,\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?)*\s*$"
        ' Nothing, or any text without a column name or with characters outside the pattern,
        ' throws here. Callers build the SQL string with this call, so an invalid sort stops them
        ' before the query is sent, and their own catch wraps the exception again.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, cPattern, RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The accepted text is returned unchanged, spaces and brackets included, and is placed
        ' straight after ORDER BY. Widening the pattern therefore widens what can reach the SQL
        ' text.
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered table, or Nothing when the table is empty. Without
    ''' ORDER BY the server decides which row comes first, so with several rows different calls may
    ''' return different ones.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' Preset so the function yields Nothing when no row is read; only a successful Fill with
        ' at least one row replaces it.
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaScanned")
                            ' Fill loads every row into memory although only the first is
                            ' returned, so cost grows with the size of the whole table.
                            sdaAdapter.Fill(dtTable)
                            ' Zero rows leaves the Nothing assigned at the top in place.
                            If dtTable.Rows.Count > 0 Then
                                ' The row comes from the table built in this call. Values are read
                                ' as Object by column name, and NULL columns hold DBNull.Value
                                ' rather than Nothing.
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing
        Try
            ' Declared with Dim rather than Const because the WHERE clause may be appended to it
            ' below.
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            ' Parameters are turned into conditions in the order given; that order affects only
            ' the text of the WHERE clause, not which rows match.
            For Each spParam As SqlParameter In aspParams
                ' Every name must start with @ because it is used verbatim as the SQL placeholder;
                ' a bad name throws before any connection is opened.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim strips @ from both ends of the name to form the bracketed column. The value
                ' itself travels only in the parameter, never inside the SQL text.
                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE is added only when there is at least one condition, so an empty parameter list
            ' returns rows from the unfiltered table.
            If lstFields.Count > 0 Then
                ' Join is the Visual Basic string Join, and the conditions must all hold. A
                ' parameter holding DBNull.Value produces a column = NULL test, which matches no
                ' rows under the default ANSI_NULLS setting, so these equality searches cannot
                ' select NULL columns.
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            ' The connection opens only after the SQL text is finished, so name errors never cost
            ' a round trip.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The caller's SqlParameter objects become part of this command, supplying the
                    ' values for the placeholders just built; they cannot be reused in another
                    ' command afterwards.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaScanned")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing
        Try
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType, so a number passed as text such as "12" is compared with LIKE.
                If TypeOf spParam.Value Is String Then
                    ' A string without % or _ behaves like an exact match under LIKE, apart from
                    ' trailing-space handling by the server.
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaScanned")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetches the row with this ScannedID, or Nothing when no row has it. Because the WHERE clause
    ''' is on the key, the first-row choice does not depend on server ordering.
    ''' </summary>
    Friend Shared Function GetDataRow(guidScannedID As Guid) As DataRow
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid, so no explicit SqlDbType
                    ' is needed here.
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("eaScanned")
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row as a new DataTable named eaScanned. An empty table still comes back with
    ''' its columns and is never Nothing, unless an exception is thrown.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The function's own name holds the new table, which becomes the return
                        ' value after the Using blocks close; the adapter is disposed, the filled
                        ' table is not.
                        GetDataTable = New DataTable("eaScanned")
                        ' Fill adds the result set's columns and one row per record. The rows are
                        ' copies, so later edits to this table do not reach the database.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as GetDataTable but ordered by the caller's sort text; "AssetID DESC", for instance,
    ''' puts the highest AssetID first.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable
        Try
            ' The constant ends with ORDER BY and a trailing space so the checked sort text can be
            ' appended directly.
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                ' CheckOrderBy runs after the connection is opened. If it throws, the Using blocks
                ' still close the connection and the error comes out wrapped twice.
                Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows matching every parameter by equality, as a DataTable named eaScanned. With
    ''' no parameters it returns the whole table; with no matches it returns an empty table with
    ''' columns.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Starts from the constant so the optional WHERE can be appended without changing it.
            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' The parameter objects supply the values for the placeholders built above and
                    ' stay bound to this command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter plus caller-defined ordering. Both parts go into one statement, so the
    ''' server does the filtering and the sorting together.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            ' WHERE must precede ORDER BY, so conditions are appended first and the checked sort
            ' text last. An invalid sort throws here, before any connection is opened.
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values take the LIKE branch, so wildcard characters in them act as
                ' patterns unless the caller escapes them.
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLike = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern filter with ordering. Conditions use LIKE for strings and = for everything else, and
    ''' the result is sorted by the checked ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            ' Appended after the optional WHERE; CheckOrderBy throws for Nothing, so a sort text
            ' is mandatory here even when no parameters are given.
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLikeSort = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a DataTable holding the rows whose ScannedID equals the given Guid, and an empty
    ''' table with columns when there are none.
    ''' </summary>
    Friend Shared Function GetDataTable(guidScannedID As Guid) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The Guid is bound as a parameter and never formatted into the SQL text.
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup that still accepts a sort, applied to the rows sharing the given ScannedID.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, guidScannedID As Guid) As DataTable
        Try
            ' The key filter is fixed in the constant and the checked sort text is concatenated
            ' after it in the command constructor.
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID ORDER BY "

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("eaScanned")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Wraps the full table in a new DataSet whose single table is named eaScanned, for callers
    ''' that bind or merge DataSets; the table is read as ds.Tables("eaScanned").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        ' Fill with a source-table name creates the table under that name inside
                        ' the DataSet and loads the rows into it.
                        sdaAdapter.Fill(GetDataSet, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Full table, sorted by the checked text, returned inside a new DataSet under the table name
    ''' eaScanned.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                ' An invalid sort throws while the command is being created, after the connection
                ' is already open; the Using block still closes it.
                Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter from the parameters, returned as a DataSet holding one eaScanned table; no
    ''' parameters means every row.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        ' The table is created inside the DataSet by Fill, so even an empty result
                        ' yields a DataSet with one table.
                        sdaAdapter.Fill(GetDataSet, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet form of the filtered, sorted read: conditions first, then the checked ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            ' Sort validation happens while the SQL text is assembled, before the connection is
            ' opened.
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet form of the pattern search. String parameter values are matched with LIKE, other
    ''' values with =, and all conditions are combined with AND.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Unlike the DataRow variants, the whole matching result is returned, not
                        ' only its first row.
                        GetDataSetLike = New DataSet
                        sdaAdapter.Fill(GetDataSetLike, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern search with sorting, returned as a DataSet. The ORDER BY is always added, so
    ''' strOrderBy must pass CheckOrderBy even when no parameters are given.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            ' Sort text is checked and appended last, after any WHERE clause.
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New DataSet
                        sdaAdapter.Fill(GetDataSetLikeSort, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet holding the rows for one ScannedID, with zero rows in its eaScanned table when the
    ''' key is absent.
    ''' </summary>
    Friend Shared Function GetDataSet(guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet
                        sdaAdapter.Fill(GetDataSet, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with sorting, returned as a DataSet; the sort applies only to rows with the given
    ''' ScannedID.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID ORDER BY "

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet
                        sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same query and result shape as GetDataSet for a key. Only the error message differs, naming
    ''' GetRecord, so callers can tell from the exception which entry point failed.
    ''' </summary>
    Friend Shared Function GetRecord(guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        sdaAdapter.Fill(GetRecord, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered read returned as a DataSet. It matches the ParamArray GetDataSet in
    ''' behaviour, with GetRecord in its error text.
    ''' </summary>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New DataSet
                        sdaAdapter.Fill(GetRecord, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings search returned as a DataSet, with GetRecord in its error text; non-string
    ''' values use =.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecordLike = New DataSet
                        sdaAdapter.Fill(GetRecordLike, "eaScanned")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads on the caller's connection and leaves it as it was. DataAdapter.Fill opens a closed
    ''' connection for the read and closes it again, so this also works on a closed connection.
    ''' Returns the first row or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            ' If scConnection has a pending local transaction, the command lacks it and SqlClient
            ' refuses to run it; use the transaction overload then.
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row matching all parameters by equality, read on the caller's connection; Nothing when
    ''' none match. A bad parameter name throws before the connection is used.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing
        Try
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            ' The command shares the caller's connection; disposing it leaves the connection
            ' untouched.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row of a LIKE-for-strings search on the caller's connection, or Nothing. Which of
    ''' several matches comes first is left to the server, since there is no ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing
        Try
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            ' The caller's parameters bind the placeholders and stay held by this command's
            ' collection afterwards.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up one row by key on the caller's connection and returns it, or Nothing when the key
    ''' is absent.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, guidScannedID As Guid) As DataRow
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table read on the caller's connection into a new DataTable named eaScanned. The
    ''' connection is opened by Fill only if it was closed, and is then returned to its closed
    ''' state.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table, sorted by the checked text, on the caller's connection. An invalid sort throws
    ''' before any query runs.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered DataTable read on the caller's connection; no parameters returns every
    ''' row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filtered and sorted DataTable read on the caller's connection. Argument order differs from
    ''' the self-connecting version: the sort text comes first, then the connection, then the
    ''' parameters.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings search returned as a DataTable, run on the caller's connection; an empty
    ''' result still has the table's columns.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern search with sorting on the caller's connection; both the conditions and the checked
    ''' ORDER BY go into a single statement.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup into a DataTable on the caller's connection, with zero rows when the key is
    ''' absent.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, guidScannedID As Guid) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with sorting on the caller's connection; CheckOrderBy is evaluated while the
    ''' command is built.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, guidScannedID As Guid) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table as a DataSet on the caller's connection, under the table name eaScanned.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet on the caller's connection. The connection is not opened or
    ''' closed here, apart from what Fill does with a closed one.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet read on the caller's connection; the parameters are validated
    ''' before the command is created.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filtered, sorted DataSet on the caller's connection; the sort text is checked after the
    ''' WHERE clause is built.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings DataSet search on the caller's connection; non-string values are compared
    ''' with =.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern search with sorting, returned as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet for one ScannedID on the caller's connection; empty when the key is absent.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with sorting, as a DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' GetRecord on the caller's connection: same result as the key-based GetDataSet, reported
    ''' under the GetRecord name on failure.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered GetRecord on the caller's connection, returning a DataSet with one
    ''' eaScanned table.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings GetRecord on the caller's connection; string values carry their own
    ''' wildcards.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row of the whole table, read inside the caller's transaction. The read runs in the
    ''' same session, so it sees rows the transaction has inserted or changed but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            ' The transaction must be the one open on scConnection; a command lacking it would be
            ' refused while that transaction is pending.
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row matching all parameters by equality, read inside the caller's transaction, or
    ''' Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRow = Nothing
        Try
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            ' Enlisting the read lets the caller check values written earlier in the same
            ' transaction before committing.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row of a LIKE-for-strings search inside the caller's transaction, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        GetDataRowLike = Nothing
        Try
            Dim strSql As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup inside the caller's transaction. A row inserted earlier in that transaction is
    ''' found here before it is committed.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid) As DataRow
        GetDataRow = Nothing
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("eaScanned")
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
            Throw New ApplicationException("clseaScanned.GetDataRow: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table as a DataTable, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Sorted whole table inside the caller's transaction; an invalid sort throws without running
    ''' the query and leaves the transaction as it was.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered DataTable read inside the caller's transaction; no parameters returns
    ''' every row visible to that transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filtered and sorted DataTable read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings DataTable search inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern search with sorting inside the caller's transaction, as one statement.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup into a DataTable inside the caller's transaction; empty when the key is absent.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with sorting inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid) As DataTable
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("eaScanned")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataTable: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table as a DataSet inside the caller's transaction, under the table name eaScanned.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] ORDER BY "

            Using scCommand As New SqlCommand(cSQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Filtered and sorted DataSet read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet
                    sdaAdapter.Fill(GetDataSetSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings DataSet search inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet
                    sdaAdapter.Fill(GetDataSetLike, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Pattern search with sorting, returned as a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If
            strSql = (strSql & " ORDER BY " & CheckOrderBy(strOrderBy))

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' DataSet for one ScannedID inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet
                    sdaAdapter.Fill(GetDataSet, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetDataSet: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' GetRecord by key inside the caller's transaction; same result shape as the key-based
    ''' GetDataSet.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-filtered GetRecord inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet
                    sdaAdapter.Fill(GetRecord, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings GetRecord inside the caller's transaction; non-string values use =.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Try
            Const cSQL As String = "SELECT [ScannedID], [ScannedMachine], [AssetID], [ScannedIsCheckOut] FROM [eaScanned]"
            Dim lstFields As New List(Of String)

            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            Dim strSql As String = cSQL
            If lstFields.Count > 0 Then
                strSql = (strSql & " WHERE " & Join(lstFields.ToArray, " AND "))
            End If

            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet
                    sdaAdapter.Fill(GetRecordLike, "eaScanned")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.GetRecord: Error retrieving data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Delete data from eaScanned"

    ''' <summary>
    ''' Delete a record from eaScanned table by primary key.
    ''' </summary>
    ''' <param name="guidScannedID">Primary key value since it is the only field in the key.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Delete(guidScannedID As Guid)
        ' Removes the row with this key. A key with no row deletes nothing and raises no error, so
        ' callers cannot tell the two cases apart from this method.
        Try
            ' The WHERE clause is on ScannedID only, so no other column affects which rows are
            ' removed.
            Const cSQL As String = "DELETE FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()

                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The key is bound as UniqueIdentifier through AddWithValue; the delete
                    ' commits at once on this private connection.
                    scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Delete: Error deleting data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record from eaScanned table by primary key.
    ''' </summary>
    ''' <param name="guidScannedID">Primary key value since it is the only field in the key.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Delete(scConnection As SqlConnection, guidScannedID As Guid)
        ' Deletes by key on the caller's open connection, committing immediately since no
        ' transaction is attached; the connection stays open.
        Try
            Const cSQL As String = "DELETE FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            ' A pending local transaction on scConnection would make SqlClient refuse this
            ' command; the transaction overload covers that case.
            Using scCommand As New SqlCommand(cSQL, scConnection)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Delete: Error deleting data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete a record from eaScanned table by primary key.
    ''' </summary>
    ''' <param name="scConnection">An opened connection to use for this update routine.</param>
    ''' <param name="stTransaction">The transaction in whose scope to run this update routine.</param>
    ''' <param name="guidScannedID">Primary key value since it is the only field in the key.</param>
    ''' <exception cref="System.ApplicationException"></exception>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, guidScannedID As Guid)
        ' Deletes by key inside the caller's transaction, so a rollback restores the row; reads in
        ' the same transaction no longer see it.
        Try
            Const cSQL As String = "DELETE FROM [eaScanned] WHERE [ScannedID] = @ScannedID"

            ' The command is enlisted in stTransaction, which must belong to scConnection.
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@ScannedID", guidScannedID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.Delete: Error deleting data from table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Lookup data in eaScanned"

    ''' <summary>
    ''' Filters a DataTable the caller already holds, without any database call, and returns its
    ''' first matching row or Nothing. Parameters act as equality tests combined with AND, with
    ''' values written into a DataTable.Select expression.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataRow
        ' Collects one expression fragment per parameter, of the form Column = value.
        Dim lstFields As New List(Of String)
        Try
            ' Only the parameter name and Value are used here; SqlDbType and other parameter
            ' settings are ignored.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    ' Text goes in single quotes with each embedded quote doubled, as DataTable
                    ' expressions expect: it's becomes 'it''s'. The type test comes first, so
                    ' numeric-looking strings stay quoted text.
                    lstFields.Add(spParam.ParameterName.Substring(1) & " = '" & (CType(spParam.Value, String)).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' A Boolean is written as the quoted text 'True' or 'False' obtained from the
                    ' VB string conversion.
                    lstFields.Add(spParam.ParameterName.Substring(1) & " = '" & (CType(CType(spParam.Value, Boolean), String)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates go between # signs, formatted with the invariant culture so the
                    ' expression parser reads them the same on any machine.
                    lstFields.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers are formatted with the invariant culture so the decimal separator is
                    ' always a point. For example, 12.5 gives AssetID = 12.5 even where the
                    ' machine culture would write 12,5.
                    lstFields.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type, DBNull.Value included, is refused with a message naming the
                    ' type and field. A Value of Nothing already fails on GetType, and the outer
                    ' catch wraps either error.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select evaluates the ANDed expression against current rows only, so rows marked
            ' deleted are skipped. Column names are not bracketed, so they are used exactly as the
            ' parameter names give them after the @.
            Dim drFound As DataRow() = dtTable.Select(String.Join(" AND ", lstFields.ToArray))
            ' No matching row yields Nothing rather than an exception.
            If drFound Is Nothing OrElse drFound.Length = 0 Then
                LookupDataRowFromTable = Nothing
            Else
                ' Only the first match is returned, in the order Select produces; callers needing
                ' all matches use LookupDataTableFromTable.
                LookupDataRowFromTable = drFound(0)
            End If
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.LookupDataRowFromTable: Error filtering data in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Applies the same in-memory filter as LookupDataRowFromTable but copies every match into a
    ''' new table. No match gives an empty table with the source's columns, never Nothing.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataTable
        Dim lstFields As New List(Of String)
        Try
            ' Clone copies the schema, columns and constraints, but no rows, so the result can be
            ' filled without touching dtTable.
            Dim dtNewDataTable As DataTable = dtTable.Clone
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstFields.Add(spParam.ParameterName.Substring(1) & " = '" & (CType(spParam.Value, String)).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstFields.Add(spParam.ParameterName.Substring(1) & " = '" & (CType(CType(spParam.Value, Boolean), String)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstFields.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstFields.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Same ANDed expression as the single-row lookup, evaluated against dtTable's current
            ' rows.
            Dim drFound As DataRow() = dtTable.Select(String.Join(" AND ", lstFields.ToArray))
            If drFound IsNot Nothing Then
                For Each drValue As DataRow In drFound
                    ' ImportRow copies values and row state into the new table, so edits to the
                    ' result leave the source rows unchanged.
                    dtNewDataTable.ImportRow(drValue)
                Next
            End If

            ' The cloned table is returned even when nothing was imported.
            LookupDataTableFromTable = dtNewDataTable
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaScanned.LookupDataTableFromTable: Error filtering data in table ""eaScanned"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Update key values in eaScanned table."

    ''' <summary>
    ''' Moves every eaScanned row from one AssetID to another on the caller's open connection; for
    ''' example 17 to 42 relabels all scans of 17, and a value no row holds changes nothing. There
    ''' is no Try block, so failures arrive as raw SqlClient exceptions, and no transaction argument
    ''' is taken.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(scConnection As SqlConnection, lngAssetID As Long, lngNewAssetID As Long)
        ' The WHERE clause selects by the old AssetID, not by key, so any number of rows can
        ' change in one statement.
        Const strSql As String = "UPDATE eaScanned SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"
        Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
            ' AddWithValue infers bigint from Long, whereas Insert and Update send AssetID as
            ' SqlDbType.Decimal.
            scCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
            scCommand.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            ' The affected-row count is discarded, so callers learn nothing about how many rows
            ' moved.
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

#End Region

End Class
