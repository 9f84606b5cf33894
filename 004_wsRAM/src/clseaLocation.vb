Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Carries no instance state: every member is Shared, so the class acts as a set of table
''' operations, and the methods that open their own connection read
''' ApplicationVariables.gConnectionString afresh on each call.
''' </summary>
Friend NotInheritable Class clseaLocation

    ''' <summary>
    ''' Allows only a comma-separated list of column names, each with an optional ASC or DESC.
    ''' "[LocationName] DESC, SiteID" passes, but any quote, semicolon, parenthesis or dash raises
    ''' ApplicationException before the text reaches the SQL. Nothing and blank text come back as a
    ''' constant sort, so ORDER BY always has an expression.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' only column names, brackets, commas and sort directions are allowed
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        ' Each comma-separated item must be a column name, bare or in brackets, optionally
        ' qualified with dots, followed by an optional ASC or DESC in any letter case because of
        ' (?i). For example "eaLocation.[Location Name] desc , SiteID" matches, while
        ' "LEN(LocationName)", "LocationName DESC DESC" and "1; SELECT 1" do not. The pattern
        ' checks shape only, so a well-formed name that is not a column still passes here and
        ' fails later at the server.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' Every caller runs this inside its own Try, so the message reaches the caller wrapped
            ' once more, for example as "clseaLocation.GetDataTable: Error retrieving data from
            ' table "eaLocation": Invalid ORDER BY clause: ..." with this exception as
            ' InnerException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' Accepted text is returned unchanged, with its original spacing and case, and callers
        ' append it directly after "ORDER BY ".
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Opens its own connection, inserts one row, then reads the generated key on that same
    ''' connection before closing it, and returns that key as Long.
    ''' </summary>
    Friend Shared Function Insert(ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean) As Long
        Try
            Dim strSQL As String

            ' LocationID is absent from the column list, so the server supplies the key; the five
            ' values travel as typed parameters and never as SQL text.
            strSQL = "INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive)"

            ' Both commands must run on this one connection, because SELECT @@Identity reports the
            ' last identity value created in the current session and a second connection would be
            ' a different session.
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdInsert As New SqlCommand(strSQL, cnn)
                    cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    ' NVarChar is given without a size, so SqlClient sizes the parameter from the
                    ' value. A string argument of Nothing leaves the parameter without a value,
                    ' which the server reports as a parameter that was not supplied, so callers
                    ' pass "" for an empty text field.
                    cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                    cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                    cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                    cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                    ' The affected-row count is not checked; a failed insert shows up only as an
                    ' exception, which the catch below wraps.
                    cmdInsert.ExecuteNonQuery()
                End Using

                ' The identity read must come after the INSERT has completed in the same session,
                ' so the order of these two commands matters.
                Using cmdFetchIdentity As New SqlCommand("SELECT @@Identity", cnn)
                    ' The server returns the identity as a numeric value, which CType converts to
                    ' Long, and assigning to the function name sets the return value. If the
                    ' session holds no identity the scalar is DBNull, the cast fails, and the
                    ' catch below wraps that error.
                    Insert = CType(cmdFetchIdentity.ExecuteScalar(), Long)
                End Using

                ' End Using disposes the connection as well, so it is released even when an
                ' exception skips this line.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' A thread abort is rethrown with a bare Throw so its type and stack stay intact
            ' instead of being wrapped like every other failure.
            Throw

        Catch ex As Exception

            ' Any other failure, such as a SqlException or the identity cast error, is wrapped
            ' with the method name and table in the message and the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Stores a row with a caller-chosen LocationID on its own connection; nothing is returned
    ''' because the key is already known.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            ' IDENTITY_INSERT is switched on, used and switched off inside one batch, so the
            ' setting belongs to the same session as the INSERT; SQL Server allows the setting on
            ' only one table per session at a time.
            strSQL = "SET IDENTITY_INSERT [eaLocation] ON; INSERT INTO [eaLocation] ([LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive); SET IDENTITY_INSERT [eaLocation] OFF"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdInsert As New SqlCommand(strSQL, cnn)
                    ' The explicit key is sent as BigInt together with the other five values,
                    ' matching the INSERT column list by parameter name.
                    cmdInsert.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                    cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                    cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                    cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                    ' One execution runs all three statements of the batch on cnn.
                    cmdInsert.ExecuteNonQuery()
                End Using

                ' On the error path End Using still closes the connection.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts leave unwrapped, as in every Insert overload that has this catch.
            Throw

        Catch ex As Exception

            ' The message text is the same as that of the identity-returning Insert, so a log line
            ' alone does not show which overload failed.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Runs the insert on a connection the caller owns and must already have opened, since
    ''' ExecuteNonQuery does not open a closed connection; the connection stays open afterwards. If
    ''' that connection has a pending local SqlTransaction, the transaction overload is required,
    ''' because SqlClient refuses commands that are not enlisted in it.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean) As Long
        Try
            Dim strSQL As String

            ' Same column list as the self-connecting version, so the server assigns LocationID.
            strSQL = "INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive)"

            ' The command is disposed after use while the connection remains with the caller.
            Using cmdInsert As New SqlCommand(strSQL, scConnection)
                cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                cmdInsert.ExecuteNonQuery()
            End Using

            ' Runs on scConnection so @@Identity sees the INSERT just executed in that session;
            ' the find-or-create GetID overloads depend on this to learn the key of a location
            ' they create.
            Using cmdFetchIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                ' As in the self-connecting version, a DBNull identity makes the cast fail and the
                ' catch below wraps it.
                Insert = CType(cmdFetchIdentity.ExecuteScalar(), Long)
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures, including a closed connection, come back wrapped with the original
            ' exception inside.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Inserts with an explicit LocationID on the caller's connection. This batch sends no
    ''' IDENTITY_INSERT switch, so whether the explicit key is accepted depends on the state of the
    ''' caller's session, for example IDENTITY_INSERT having been turned on there beforehand.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            ' Plain INSERT including LocationID, without the ON and OFF statements of the
            ' self-connecting explicit-key overload.
            strSQL = "INSERT INTO [eaLocation] ([LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive)"

            Using cmdInsert As New SqlCommand(strSQL, scConnection)
                cmdInsert.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                ' Requires scConnection to be open; the connection is neither opened nor closed
                ' here.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Constraint or identity errors from the server arrive here and are wrapped.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Transactional insert: the INSERT and the identity read are both enlisted in stTransaction,
    ''' which must belong to scConnection. The returned key names a row that becomes permanent only
    ''' when the caller commits; after a rollback the row is gone while the caller still holds the
    ''' number.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean) As Long
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive)"

            ' Passing the transaction to the constructor sets SqlCommand.Transaction; without it
            ' SqlClient rejects the command while the connection has a pending transaction.
            Using cmdInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                cmdInsert.ExecuteNonQuery()
            End Using

            ' The identity read needs the same transaction for the same reason, and it sees the
            ' uncommitted INSERT because it runs in that session.
            Using cmdFetchIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CType(cmdFetchIdentity.ExecuteScalar(), Long)
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Wrapping does not roll anything back; the caller decides what to do with
            ' stTransaction.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Explicit-key insert inside the caller's transaction; like the connection-only explicit-key
    ''' overload it sends no IDENTITY_INSERT switch, so the session must already accept explicit
    ''' LocationID values.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            ' Column list includes LocationID, so the caller's value is stored instead of a
            ' generated one.
            strSQL = "INSERT INTO [eaLocation] ([LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive]) VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive)"

            ' Enlisting in stTransaction lets this run on a connection with a pending transaction
            ' and ties the new row to that transaction's outcome.
            Using cmdInsert As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdInsert.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                ' No identity is read back, since the caller supplied the key.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped; the transaction is left for the caller to roll back or
            ' commit.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every non-key column of the row whose LocationID matches, on its own connection;
    ''' columns cannot be skipped here, and partial changes go through the ParamArray overload.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            ' The WHERE on LocationID limits the change to that row, and LocationID itself is
            ' never changed.
            strSQL = "UPDATE [eaLocation] SET [SiteID] = @SiteID, [LocationName] = @LocationName, [LocationDescription] = @LocationDescription, [LocationNotes] = @LocationNotes, [LocationIsActive] = @LocationIsActive WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdUpdate As New SqlCommand(strSQL, cnn)
                    ' Order in the collection does not matter because SqlClient binds parameters
                    ' by name.
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    cmdUpdate.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    cmdUpdate.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                    cmdUpdate.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                    cmdUpdate.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                    cmdUpdate.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                    ' The affected-row count is discarded, so an ID that matches no row finishes
                    ' without an error and without a change.
                    cmdUpdate.ExecuteNonQuery()
                End Using

                ' End Using closes the connection as well when an exception skips this line.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the Update prefix and the original exception inside.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Partial update: only the columns named by the passed SqlParameter objects are set, each from
    ''' its own parameter, on a private connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngLocationID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim lstParams As List(Of String) = New List(Of String)

        Try
            ' parameter collection
            For Each p As SqlParameter In aspParams
                ' The leading '@' is required because the column name is taken from the parameter
                ' name. The check runs inside the Try, so this ApplicationException is caught
                ' below and rethrown wrapped as an Update error.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' TrimStart removes only leading '@' characters, so "@LocationNotes" yields
                ' "[LocationNotes] = @LocationNotes". The name becomes SQL text, so it must be a
                ' real eaLocation column for the statement to compile.
                lstParams.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
            Next

            ' With "@LocationName" and "@LocationIsActive" passed, this builds "UPDATE
            ' [eaLocation] SET [LocationName] = @LocationName, [LocationIsActive] =
            ' @LocationIsActive WHERE [LocationID] = @LocationID". With no parameters the SET list
            ' is empty, the server rejects the statement, and the error comes back wrapped.
            strSQL = "UPDATE [eaLocation] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdUpdate As New SqlCommand(strSQL, cnn)
                    ' @LocationID is filled from lngLocationID by this method, separately from the
                    ' caller's parameters, which only feed the SET list.
                    cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                    ' AddRange attaches the caller's own SqlParameter objects to this command; an
                    ' SqlParameter can belong to only one collection, so each call needs newly
                    ' created parameter objects rather than ones passed to an earlier call.
                    cmdUpdate.Parameters.AddRange(aspParams)
                    ' Rows affected are not checked, so an unknown ID is silent.
                    cmdUpdate.ExecuteNonQuery()
                End Using

                ' End Using also closes on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' The wrapped message carries the server's reason, such as an unknown column built
            ' from a parameter name.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite on a connection the caller has opened and keeps. Declared Public, but as a
    ''' member of a Friend class it is still reachable only inside this assembly.
    ''' </summary>
    Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaLocation] SET [SiteID] = @SiteID, [LocationName] = @LocationName, [LocationDescription] = @LocationDescription, [LocationNotes] = @LocationNotes, [LocationIsActive] = @LocationIsActive WHERE [LocationID] = @LocationID"

            ' Not enlisted in any transaction, so it fails if scConnection has a pending local
            ' transaction.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection)
                cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdUpdate.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdUpdate.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdUpdate.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdUpdate.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdUpdate.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                ' A missing LocationID updates nothing and raises nothing.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures come back wrapped; the caller's connection is left as it was.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Partial update on the caller's open connection, building the SET list from parameter names
    ''' just as the self-connecting partial update does.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim lstParams As List(Of String) = New List(Of String)

        Try
            ' parameter collection
            For Each p As SqlParameter In aspParams
                ' The missing-'@' exception is raised inside the Try and so arrives wrapped by the
                ' catch below.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' For "@SiteID" the SET item becomes "[SiteID] = @SiteID".
                lstParams.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
            Next

            ' An empty ParamArray leaves "SET  WHERE", which the server rejects.
            strSQL = "UPDATE [eaLocation] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [LocationID] = @LocationID"

            ' Runs on scConnection, which must be open for ExecuteNonQuery.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection)
                ' The key parameter is added first; the caller's parameters follow.
                cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                ' The caller's SqlParameter objects become owned by this command's collection, so
                ' they cannot be reused in another call.
                cmdUpdate.Parameters.AddRange(aspParams)
                ' Rows affected are ignored.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the original exception inside.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite inside the caller's transaction, so the change commits or rolls back with it.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long, ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean)
        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaLocation] SET [SiteID] = @SiteID, [LocationName] = @LocationName, [LocationDescription] = @LocationDescription, [LocationNotes] = @LocationNotes, [LocationIsActive] = @LocationIsActive WHERE [LocationID] = @LocationID"

            ' The transaction must belong to scConnection; SqlClient refuses a mismatch.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdUpdate.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmdUpdate.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                cmdUpdate.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                cmdUpdate.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                cmdUpdate.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                ' An ID that matches nothing leaves the table unchanged without error.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Wrapping leaves stTransaction untouched for the caller to resolve.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction, with the SET list derived from parameter
    ''' names.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim lstParams As List(Of String) = New List(Of String)

        Try
            ' parameter collection
            For Each p As SqlParameter In aspParams
                ' A name without '@' is rejected before any SQL is sent; the exception is wrapped
                ' below.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' The bracketed column name is the parameter name with its '@' removed.
                lstParams.Add("[" & p.ParameterName.TrimStart("@"c) & "] = " & p.ParameterName)
            Next

            ' For one parameter "@LocationNotes" the text is "UPDATE [eaLocation] SET
            ' [LocationNotes] = @LocationNotes WHERE [LocationID] = @LocationID".
            strSQL = "UPDATE [eaLocation] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [LocationID] = @LocationID"

            ' Enlisted in stTransaction so it runs while the transaction is pending.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                ' Attaching the caller's parameters ties them to this command's collection.
                cmdUpdate.Parameters.AddRange(aspParams)
                ' Rows affected are not checked.
                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' The transaction is not rolled back here; that stays with the caller.
            Throw New ApplicationException("clseaLocation.Update: Error updating record in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Returns one row of the table, or Nothing when it is empty. There is no WHERE or ORDER BY, so
    ''' the whole table is transferred to keep a single row, and which row comes first depends on
    ''' the order the server returns.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            ' All six columns are named explicitly, so the row's columns are fixed regardless of
            ' any other columns the table has.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        Using dtData As New DataTable("eaLocation")
                            ' Fill runs the query on the already opened cnn and creates the six
                            ' columns from the result schema.
                            adpTable.Fill(dtData)
                            ' Zero rows leave drReturn as Nothing, which is what the caller
                            ' receives.
                            If dtData.Rows.Count > 0 Then
                                ' Only the first row is kept; the row remains attached to dtData,
                                ' so its values are read through dtData's columns.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' End Using would also close the connection on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Reached only on success, because both catches rethrow.
        Return drReturn
    End Function

    ''' <summary>
    ''' Returns the first row matching all given parameters ANDed together by equality, or Nothing
    ''' when none match.
    ''' </summary>
    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                ' The '@' check raises inside the Try, so the caller receives it wrapped as a
                ' GetDataRow error.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, so "@SiteID" becomes "[SiteID] =
                ' @SiteID".
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join. Parameters "@SiteID" and
                ' "@LocationIsActive" give " WHERE [SiteID] = @SiteID AND [LocationIsActive] =
                ' @LocationIsActive"; with none, no WHERE is added and the first row of the whole
                ' table comes back.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' The same parameter objects that named the columns now carry the values, and
                    ' they become owned by this command, so callers create new ones for each call.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        Using dtData As New DataTable("eaLocation")
                            ' A parameter whose Value is DBNull.Value still produces "= @Name",
                            ' which under the default ANSI_NULLS setting is never true, so NULL
                            ' columns cannot be matched this way.
                            adpTable.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' With several matches only the first is kept, and without ORDER
                                ' BY the server decides which one that is.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' End Using also closes on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Bad column names built from parameter names surface here as wrapped server errors.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Nothing means no match or an empty table.
        Return drReturn
    End Function

    ''' <summary>
    ''' Works like the parameter-filtered GetDataRow, except that string values are compared with
    ''' LIKE, so callers put % or _ wildcards into the value themselves.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                ' Raised inside the Try, so it arrives wrapped.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' The choice depends on the runtime type of p.Value: a String selects LIKE, while
                ' Long, Boolean, DBNull and every other type fall back to "=". "%Store%" on
                ' "@LocationName" gives "[LocationName] LIKE @LocationName"; "Store" without
                ' wildcards matches only the whole value under the column's collation.
                If TypeOf p.Value Is String Then
                    ' Wildcards in the value are interpreted by the server; the code adds none.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    ' Non-string values keep exact equality.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Mixed conditions are ANDed, for example "[LocationName] LIKE @LocationName AND
                ' [SiteID] = @SiteID".
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        Using dtData As New DataTable("eaLocation")
                            adpTable.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' First match only; order is left to the server.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' End Using also closes on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' The message names GetDataRow, so log entries from this method read like those of the
            ' exact-match lookups.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Nothing when no row matches the pattern.
        Return drReturn
    End Function

    ''' <summary>
    ''' Fetches the row whose LocationID equals lngLocationID, or Nothing when there is none.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngLocationID As Long) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            ' Fixed SQL with one parameter; no text from the caller reaches the statement.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' AddWithValue infers BigInt from the Long argument.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        Using dtData As New DataTable("eaLocation")
                            adpTable.Fill(dtData)
                            If dtData.Rows.Count > 0 Then
                                ' If more than one row carried this LocationID, only the first
                                ' returned would be kept.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                ' End Using also closes on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Nothing signals an unknown ID; no exception is raised for it.
        Return drReturn
    End Function

    ''' <summary>
    ''' Returns the entire table as a new DataTable named "eaLocation"; an empty table still comes
    ''' back with its columns and zero rows.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' No filter and no order, so row order is whatever the server returns.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        ' The DataTable is created inside the adapter's Using but not disposed;
                        ' ownership passes to the caller.
                        dtReturn = New DataTable("eaLocation")
                        ' cnn is already open, so Fill uses it as is and builds the columns from
                        ' the result schema.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                ' End Using also closes the connection if Fill throws.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Only reached after a successful Fill, so dtReturn is always assigned here.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Same result as the unfiltered GetDataTable, sorted by caller text that SafeOrderBy has
    ''' accepted.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' SafeOrderBy runs while the string is built, inside the Try, so rejected text raises
            ' before any connection is opened. Nothing or blank gives "ORDER BY (SELECT NULL)",
            ' leaving rows in server order.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' A sort on a name that is not a column fails here at the server and is
                        ' wrapped below.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception

            ' The prefix says GetDataTable rather than GetDataTableSort, matching the other
            ' table-returning methods.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Returned only when query and sort succeeded.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Returns every row matching all passed parameters by equality, ANDed; with no parameters, the
    ''' whole table.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                ' Raised inside the Try and wrapped as a GetDataTable error.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' "@LocationIsActive" becomes "[LocationIsActive] = @LocationIsActive".
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Empty parameter list means no WHERE clause at all.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' The caller's parameter objects are attached here and cannot be reused in
                    ' another call.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Zero matches yield an empty table with the six columns.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Returned only after a successful Fill.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Combines the equality filter with a validated sort; strOrderBy comes first because
    ''' ParamArray must be the last parameter.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Each name maps to a bracketed column, as in the unsorted filter.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Conditions are ANDed in the order the parameters were passed.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY goes after the WHERE: with "@SiteID" and strOrderBy "LocationName DESC" the
            ' tail reads "WHERE [SiteID] = @SiteID ORDER BY LocationName DESC".
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Sorted rows are appended to dtReturn in the order the server sends them.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Invalid sort text reaches here already as an ApplicationException and is wrapped
            ' again.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Returned only on success.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Filtered table where string values use LIKE and other values use equality.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' A String value chooses LIKE, so the caller's wildcards decide the match.
                If TypeOf p.Value Is String Then
                    ' For "%north%" the condition reads "[LocationName] LIKE @LocationName".
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    ' Booleans and numbers compare with "=".
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' All conditions are ANDed.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Empty result still has the six columns.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Returned only on success.
        Return dtReturn
    End Function

    ''' <summary>
    ''' LIKE-style filter plus validated ordering.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values select LIKE; all other types keep equality.
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' No parameters means the whole table, still sorted.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Blank sort text gives "ORDER BY (SELECT NULL)".
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Caller's parameters carry the values for both LIKE and equality conditions.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Rows arrive in sorted order when strOrderBy names real columns.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Sort and filter errors both arrive here and are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Table holding the row with the given LocationID; an unknown ID yields an empty table, not
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' Fixed SQL keyed on LocationID.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' The Long argument becomes a BigInt parameter.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Fill leaves zero rows when the ID is unknown.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Single-ID table with a validated ORDER BY appended.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' The ORDER BY only affects the result when more than one row shares the LocationID.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' The ID travels as a parameter; only the sort text is concatenated.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dtReturn = New DataTable("eaLocation")
                        ' Unknown ID gives an empty table.
                        adpTable.Fill(dtReturn)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Whole table returned inside a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' No filter or order.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        ' A fresh DataSet per call, owned by the caller.
                        dsReturn = New DataSet()
                        ' Fill(DataSet, "eaLocation") adds one table under that name, so callers
                        ' find the rows at Tables("eaLocation") or Tables(0).
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet form of the sorted whole-table read.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' SafeOrderBy raises before the connection opens when the text is rejected.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' The table is named "eaLocation" inside the DataSet.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet form of the equality filter; no parameters means the whole table.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' "@SiteID" becomes "[SiteID] = @SiteID".
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Conditions ANDed in parameter order.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' No matches leave the "eaLocation" table empty but present.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet form of the equality filter with a validated sort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Each parameter name supplies its column.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' Empty filter omits WHERE.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Sort text is validated and placed after the filter.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Values bind by parameter name.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' Rows land in the "eaLocation" table in sorted order.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet form of the LIKE-style filter.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values select LIKE; others equality.
                If TypeOf p.Value Is String Then
                    ' The caller's value supplies any wildcards.
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' ANDed conditions.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' Matching rows fill the "eaLocation" table.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet form of the LIKE-style filter with a validated sort.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' LIKE for strings, "=" otherwise.
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' ANDed conditions, none when no parameters are passed.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY follows the WHERE.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Values bind by name.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' Sorted rows fill the "eaLocation" table.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' DataSet holding the row for one LocationID; an unknown ID gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Fixed SQL keyed on LocationID.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' BigInt parameter inferred from the Long.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' The table is present even with zero rows.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Single-ID DataSet with a validated ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Only the sort text is concatenated; the ID is a parameter.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' BigInt parameter inferred from the Long.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' Sorted rows fill the "eaLocation" table.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Reads on a connection the caller supplies and keeps. SqlDataAdapter.Fill opens a closed
    ''' connection for the duration of the fill and closes it again, but leaves an already open one
    ''' open, so either state works; a connection with a pending transaction needs the transaction
    ''' overloads.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' The command uses scConnection without a transaction.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        ' Fill manages the connection state as described above.
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' First row only, or Nothing for an empty table.
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Nothing when the table has no rows.
        Return drReturn
    End Function

    ''' <summary>
    ''' First row matching the ANDed equality filter, run on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' The '@' is trimmed from both ends to form the column name.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' No parameters means no WHERE, so the first row of the whole table.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Parameters become owned by this command and cannot be passed to another call.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        ' Fill opens scConnection only if it was closed.
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' First row matching the LIKE-style filter on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Runtime String values compare with LIKE, other values with "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' All conditions are ANDed.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Values bind by name.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        ' Only the first matching row is kept.
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The message names GetDataRow, as in the self-connecting LIKE lookup.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Row for one LocationID on the caller's connection, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        ' An unknown ID leaves zero rows and the method returns Nothing.
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Whole table on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' No transaction is attached to the command.
            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    ' Fill opens and closes scConnection itself only when it was closed.
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Sort overloads take strOrderBy first, ahead of the connection and transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' Rejected sort text raises before the command is created.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    ' Rows arrive in the validated sort order.
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Equality-filtered table on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Column name is the parameter name without its '@'.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Parameters become owned by this command.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    ' Zero matches give an empty table with the six columns.
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Equality filter plus validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Each parameter contributes one bracketed equality.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY is appended after any WHERE.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Values bind by name.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' LIKE-style filtered table on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE with caller wildcards; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' ANDed conditions.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Parameters become owned by this command.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' LIKE-style filter with validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' LIKE or "=" chosen by the runtime type of each value.
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Blank sort text falls back to "(SELECT NULL)".
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Values bind by name.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Single-ID table on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    ' Unknown ID gives an empty table.
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Single-ID table with validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' Only the validated sort text is concatenated.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Whole table in a new DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    ' The table is added under the name "eaLocation".
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Rejected sort text raises before the query runs.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Parameter name without '@' becomes the bracketed column.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Parameters become owned by this command.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality filter with validated sort, as a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Conditions use "=" for every value type, strings included.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY follows the WHERE.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style filtered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Values bind by name.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style filter with validated sort, as a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' LIKE chosen for runtime String values only.
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Validated sort appended last.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Single-ID DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Single-ID DataSet with validated sort on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Only the sort text is concatenated.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Same query and result shape as the single-ID GetDataSet on a private connection; only the
    ''' error prefix differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Fixed SQL keyed on LocationID.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' BigInt parameter inferred from the Long.
                    cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        ' The "eaLocation" table is present even when the ID is unknown.
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet on a private connection, same as the parameter GetDataSet apart
    ''' from the error prefix.
    ''' </summary>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' "@LocationName" becomes "[LocationName] = @LocationName", so string values must
                ' match exactly.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' No parameters means the whole table.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Parameters become owned by this command.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style filtered DataSet on a private connection, with the GetRecord error prefix.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                ' ANDed conditions.
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdSelect As New SqlCommand(strSQL, cnn)
                    ' Values bind by name.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using adpTable As New SqlDataAdapter(cmdSelect)
                        dsReturn = New DataSet()
                        adpTable.Fill(dsReturn, "eaLocation")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Transaction-enlisted reads: every command carries stTransaction, so they are accepted while
    ''' it is pending and see the transaction's own uncommitted changes.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' stTransaction must belong to scConnection.
            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' First row only, or Nothing for an empty table.
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapping leaves the transaction for the caller to resolve.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' First row matching the equality filter, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Column name from the parameter name, '@' trimmed.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Parameters become owned by this command.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' First row matching the LIKE-style filter, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Values bind by name.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The message names GetDataRow.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Row for one LocationID inside the caller's transaction, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long) As DataRow
        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    Using dtData As New DataTable("eaLocation")
                        adpTable.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataRow: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Whole table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' Enlisted in stTransaction.
            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Sorted whole table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' Rejected sort text raises before the command is created.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Equality-filtered table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' One bracketed equality per parameter.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Equality filter with validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY follows any WHERE.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' LIKE-style filtered table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' LIKE for runtime String values, "=" otherwise.
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' LIKE-style filter with validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Blank sort text yields "(SELECT NULL)".
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Single-ID table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Single-ID table with validated sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long) As DataTable
        Dim dtReturn As DataTable

        Try
            Dim strSQL As String

            ' Only the sort text is concatenated.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dtReturn = New DataTable("eaLocation")
                    adpTable.Fill(dtReturn)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataTable: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Whole table in a DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' Enlisted in stTransaction.
            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Sorted whole-table DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            ' Validated sort text appended.
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Column name from the parameter name.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality filter with validated sort, as a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' ORDER BY follows the WHERE.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style filter with validated sort, as a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If
            ' Validated sort appended last.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Single-ID DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetDataSet: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' GetRecord on the caller's connection; Fill opens it only if it was closed.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality-filtered GetRecord on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Exact equality for every value, strings included.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                ' Parameters become owned by this command.
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style GetRecord on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Single-ID GetRecord inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ' BigInt parameter inferred from the Long.
                cmdSelect.Parameters.AddWithValue("@LocationID", lngLocationID)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Equality-filtered GetRecord inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Column name from the parameter name.
                lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' LIKE-style GetRecord inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim p As SqlParameter
            Dim lstParams As List(Of String) = New List(Of String)

            ' generate basic SELECT query
            strSQL = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive] FROM [eaLocation]"

            ' parameter collection
            For Each p In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' String values use LIKE; others "=".
                If TypeOf p.Value Is String Then
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] LIKE " & p.ParameterName)
                Else
                    lstParams.Add("[" & p.ParameterName.Trim("@"c) & "] = " & p.ParameterName)
                End If
            Next

            ' add search parameters
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray(), " AND ")
            End If

            Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdSelect.Parameters.AddRange(aspParams)
                Using adpTable As New SqlDataAdapter(cmdSelect)
                    dsReturn = New DataSet()
                    adpTable.Fill(dsReturn, "eaLocation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.GetRecord: Error retrieving data from table ""eaLocation"": " & ex.Message, ex)

        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Deletes the row with the given LocationID on a private connection; eaAsset and iInventory
    ''' rows that carry this LocationID are not touched here, and DefaultAssetLocation is the method
    ''' in this class that moves them.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngLocationID As Long)
        Try
            Dim strSQL As String

            ' Only the row with the matching key is targeted.
            strSQL = "DELETE FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdDelete As New SqlCommand(strSQL, cnn)
                    ' BigInt parameter inferred from the Long.
                    cmdDelete.Parameters.AddWithValue("@LocationID", lngLocationID)
                    ' The affected-row count is ignored, so an unknown ID completes silently.
                    cmdDelete.ExecuteNonQuery()
                End Using

                ' End Using also closes on the error path.
                cnn.Close()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Server refusals, such as a reference from another table, come back wrapped.
            Throw New ApplicationException("clseaLocation.Delete: Error deleting data from table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Delete on the caller's open connection, which stays open.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngLocationID As Long)
        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdDelete As New SqlCommand(strSQL, scConnection)
                cmdDelete.Parameters.AddWithValue("@LocationID", lngLocationID)
                ' Not enlisted, so it fails on a connection with a pending transaction.
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.Delete: Error deleting data from table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Delete inside the caller's transaction, undone if the caller rolls back.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long)
        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaLocation] WHERE [LocationID] = @LocationID"

            Using cmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdDelete.Parameters.AddWithValue("@LocationID", lngLocationID)
                ' Unknown ID deletes nothing and raises nothing.
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.Delete: Error deleting data from table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Searches an in-memory DataTable instead of the database: the parameters are turned into a
    ''' DataTable.Select filter expression, not SQL, and the first matching row is returned or
    ''' Nothing.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataRow
        Dim lstFilter As List(Of String) = New List(Of String)
        Dim aryRows As DataRow()

        Try
            ' parameter collection
            For Each p As SqlParameter In aspParams
                ' The missing-'@' exception is wrapped by the catch below.
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                If TypeOf p.Value Is String Then
                    ' Strings are quoted with apostrophes doubled, so "Bob's Shed" on
                    ' "@LocationName" gives "LocationName = 'Bob''s Shed'". The column name is
                    ' written bare, so it must be a plain identifier the expression parser
                    ' accepts.
                    lstFilter.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf p.Value Is Boolean Then
                    ' Booleans are written as quoted 'True' or 'False'.
                    lstFilter.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, Boolean) & "'")
                ElseIf TypeOf p.Value Is DateTime Then
                    ' Dates are formatted with the invariant general pattern MM/dd/yyyy HH:mm:ss
                    ' inside # marks, the date literal form DataTable expressions read,
                    ' independent of the thread culture.
                    lstFilter.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
                ElseIf IsNumeric(p.Value) Then
                    ' Numbers use invariant formatting, so "@SiteID" with 7 gives "SiteID = 7" and
                    ' a Double 2.5 gives "2.5" even under a culture with a decimal comma.
                    lstFilter.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
                Else
                    ' DBNull, Guid and other types end here, for example "Cannot select by data
                    ' type 'System.DBNull' ..."; a Value of Nothing fails earlier on GetType with
                    ' a NullReferenceException, and both are wrapped below.
                    Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is "", which Select treats as no filter, so the first
            ' row of the whole table comes back.
            aryRows = dtTable.Select(String.Join(" AND ", lstFilter.ToArray()))
            ' Nothing when no row matches.
            If aryRows Is Nothing OrElse aryRows.Length = 0 Then
                Return Nothing
            Else
                ' The returned row belongs to dtTable itself, so changes to it change the caller's
                ' table.
                Return aryRows(0)
            End If

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Errors from the filter expression, such as an unknown column name, are wrapped.
            Throw New ApplicationException("clseaLocation.LookupDataRowFromTable: Error filtering data in table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Same filter building as LookupDataRowFromTable, but returns all matches copied into a new
    ''' table with the source schema.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataTable
        Dim lstFilter As List(Of String) = New List(Of String)
        Dim aryRows As DataRow()
        Dim drRow As DataRow
        Dim dtReturn As DataTable

        Try
            ' Clone copies the schema without rows, so zero matches still give a usable empty
            ' table.
            dtReturn = dtTable.Clone()

            ' parameter collection
            For Each p As SqlParameter In aspParams
                If Not p.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & p.ParameterName)
                End If
                ' Strings are quoted with doubled apostrophes.
                If TypeOf p.Value Is String Then
                    lstFilter.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf p.Value Is Boolean Then
                    ' Booleans quoted as 'True' or 'False'.
                    lstFilter.Add(p.ParameterName.Substring(1) & " = '" & CType(p.Value, Boolean) & "'")
                ElseIf TypeOf p.Value Is DateTime Then
                    ' Dates in invariant general format between # marks.
                    lstFilter.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, p.ParameterName.Substring(1) & " = #{0}#", p.Value))
                ElseIf IsNumeric(p.Value) Then
                    ' Numbers formatted with invariant culture.
                    lstFilter.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, p.ParameterName.Substring(1) & " = {0}", p.Value))
                Else
                    ' Unsupported types, DBNull included, raise and are wrapped below.
                    Throw New ApplicationException("Cannot select by data type '" & p.Value.GetType.ToString & "' on field [" & p.ParameterName.Substring(1) & "]")
                End If
            Next

            ' An empty filter selects every row.
            aryRows = dtTable.Select(String.Join(" AND ", lstFilter.ToArray()))
            If aryRows IsNot Nothing Then
                For Each drRow In aryRows
                    ' ImportRow copies values and row state into dtReturn, leaving dtTable
                    ' unchanged.
                    dtReturn.ImportRow(drRow)
                Next
            End If

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Other failures are wrapped.
            Throw New ApplicationException("clseaLocation.LookupDataTableFromTable: Error filtering data in table ""eaLocation"": " & ex.Message, ex)

        End Try

        ' Returned only when filtering succeeded.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Returns lngLocationID when a row with that key exists and 0 otherwise; it runs on the
    ''' caller's open connection and lets exceptions propagate unwrapped.
    ''' </summary>
    Friend Shared Function CheckID(ByVal cnn As SqlConnection, ByVal lngLocationID As Long) As Long
        Dim strSQL As String
        Dim dr As SqlDataReader
        Dim CheckIDCmd As SqlCommand
        Dim lngActualLocationID As Long = 0

        ' Selects only the key, so the reader returns the stored LocationID itself.
        strSQL = "SELECT LocationID FROM eaLocation WHERE (LocationID = @LocationID)"
        CheckIDCmd = New SqlCommand(strSQL, cnn)

        ' BigInt parameter inferred from the Long.
        CheckIDCmd.Parameters.AddWithValue("@LocationID", lngLocationID)
        ' The reader holds the connection until it is closed, so no other command can run on cnn
        ' before dr.Close unless the connection allows multiple active result sets.
        dr = CheckIDCmd.ExecuteReader
        Do While dr.Read()
            ' 0 stays when no row comes back; otherwise the stored key, cast from the reader's
            ' value to Long.
            lngActualLocationID = CType(dr.Item(0), Long)
        Loop
        ' Closing the reader frees the connection for the caller's next command.
        dr.Close()

        ' Zero doubles as not found.
        Return lngActualLocationID

    End Function

    ''' <summary>
    ''' Looks up a location by exact name across all sites on the caller's open connection,
    ''' returning 0 when none exists; unlike the site-scoped GetID overloads it never inserts.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As SqlConnection, ByVal strLocationName As String) As Long
        Dim strSQL As String
        Dim dr As SqlDataReader
        Dim CheckIDCmd As SqlCommand
        Dim lngLocationID As Long = 0

        ' No SiteID condition, so equal names at different sites all match.
        strSQL = "SELECT LocationID FROM eaLocation WHERE (LocationName = @LocationName)"
        CheckIDCmd = New SqlCommand(strSQL, cnn)

        CheckIDCmd.Parameters.AddWithValue("@LocationName", strLocationName)
        dr = CheckIDCmd.ExecuteReader
        Do While dr.Read()
            ' With several matches the last row read wins, and the query fixes no order.
            lngLocationID = CType(dr.Item(0), Long)
        Loop
        dr.Close()

        ' Zero means no location has that name.
        Return lngLocationID

    End Function

    ''' <summary>
    ''' Returns the name of the location with the given Integer ID on a private connection, or
    ''' Nothing when no row matches, since the String local starts as Nothing.
    ''' </summary>
    Friend Shared Function GetLocationName(ByVal intLocationID As Integer) As String
        Dim strSQL As String
        Dim dr As SqlDataReader
        Dim checkIDCmd As SqlCommand
        Dim strLocationName As String

        strSQL = "SELECT LocationName FROM eaLocation WHERE (LocationID = @LocationID)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            ' The command can be built before Open because the connection is needed only at
            ' execution.
            checkIDCmd = New SqlCommand(strSQL, cnn)
            cnn.Open()
            ' The Integer argument is sent as an Int parameter.
            checkIDCmd.Parameters.AddWithValue("@LocationID", intLocationID)
            dr = checkIDCmd.ExecuteReader
            Do While dr.Read()
                ' With several rows the last one read wins.
                strLocationName = CType(dr.Item(0), String)
            Loop
            dr.Close()
            cnn.Close()
        End Using

        ' Nothing when the ID is unknown.
        Return strLocationName

    End Function

    ''' <summary>
    ''' Find-or-create on the caller's open connection: returns the LocationID of the site's
    ''' location with that exact name, and when none exists inserts it as active, with the name
    ''' copied into LocationDescription and empty notes, and returns the new key. The lookup and
    ''' insert are separate statements with no transaction around them.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As SqlConnection, ByVal lngSiteID As Long, ByVal strLocationName As String) As Long
        Dim strSQL As String
        Dim dr As SqlDataReader
        Dim checkIDCmd As SqlCommand
        Dim lngLocationID As Long = 0

        ' A match needs both the site and the name.
        strSQL = "SELECT LocationID FROM eaLocation WHERE (SiteID = @SiteID) AND (LocationName = @LocationName)"
        checkIDCmd = New SqlCommand(strSQL, cnn)

        checkIDCmd.Parameters.AddWithValue("@SiteID", lngSiteID)
        checkIDCmd.Parameters.AddWithValue("@LocationName", strLocationName)
        dr = checkIDCmd.ExecuteReader
        ' Last row read wins when several match.
        Do While dr.Read()
            lngLocationID = CType(dr.Item(0), Long)
        Loop
        ' The reader must be closed before Insert can run a command on the same connection.
        dr.Close()

        ' if the returned LocationID = 0 then add the Location record
        If lngLocationID = 0 Then
            ' For site 5 and "N/A" with no match, this inserts (5, "N/A", "N/A", "", True) through
            ' the connection-based Insert, whose @@Identity read on cnn supplies the returned key.
            lngLocationID = Insert(cnn, lngSiteID, strLocationName, strLocationName, "", True)
        End If

        ' Either the existing key or the newly created one.
        Return lngLocationID

    End Function

    ''' <summary>
    ''' Same find-or-create on a private connection that this method opens and closes.
    ''' </summary>
    Friend Shared Function GetID(ByVal lngSiteID As Long, ByVal strLocationName As String) As Long
        Dim strSQL As String
        Dim dr As SqlDataReader
        Dim checkIDCmd As SqlCommand
        Dim lngLocationID As Long = 0

        strSQL = "SELECT LocationID FROM eaLocation WHERE (SiteID = @SiteID) AND (LocationName = @LocationName)"

        ' One connection serves both the lookup and the insert.
        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()
            checkIDCmd = New SqlCommand(strSQL, cnn)
            checkIDCmd.Parameters.AddWithValue("@SiteID", lngSiteID)
            checkIDCmd.Parameters.AddWithValue("@LocationName", strLocationName)
            dr = checkIDCmd.ExecuteReader
            Do While dr.Read()
                ' Last row read wins when several match.
                lngLocationID = CType(dr.Item(0), Long)
            Loop
            dr.Close()
            ' if the returned LocationID = 0 then add the Location record
            If lngLocationID = 0 Then
                ' Insert runs on cnn, so its @@Identity read sees the row it just added.
                lngLocationID = Insert(cnn, lngSiteID, strLocationName, strLocationName, "", True)
            End If
            ' End Using also closes on the error path; exceptions are not wrapped.
            cnn.Close()
        End Using

        Return lngLocationID

    End Function

    ''' <summary>
    ''' Returns LocationIsActive for the given ID on the caller's open connection; both an inactive
    ''' location and an unknown ID give False, so the result alone cannot tell them apart.
    ''' </summary>
    Friend Shared Function GetStatus(ByVal cnn As SqlConnection, ByVal lngLocationID As Long) As Boolean
        Dim strSQL As String
        Dim GetStatusCmd As SqlCommand
        Dim blnStatus As Boolean = False

        ' Reads only the flag column.
        strSQL = "SELECT LocationIsActive FROM eaLocation WHERE (LocationID = @LocationID)"
        GetStatusCmd = New SqlCommand(strSQL, cnn)
        GetStatusCmd.Parameters.AddWithValue("@LocationID", lngLocationID)
        Using dr As SqlDataReader = GetStatusCmd.ExecuteReader
        Do While dr.Read()
            ' A NULL flag would make the cast fail; the exception propagates unwrapped.
            blnStatus = CType(dr.Item(0), Boolean)
        Loop
        dr.Close()
        End Using

        ' False also when no row was read.
        Return blnStatus

    End Function

    ''' <summary>
    ''' Search for a location list on a private connection with two modes chosen by lngSiteID;
    ''' failures are logged rather than thrown.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal blnIsActive As Boolean) As DataSet

        Dim dsReturn As DataSet = New DataSet
        Dim strSQL As String

        Try

            ' A positive lngSiteID selects site mode, filtering only by site and active flag while
            ' the name and description arguments are ignored; zero or negative selects text mode
            ' across all sites.
            If lngSiteID > 0 Then
                ' LocationIsActive itself is not among the selected columns, unlike the generic
                ' reads, and rows are ordered by name, then description.
                strSQL = "SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes " &
                         "FROM eaLocation WHERE (SiteID = @SiteID) " &
                         "AND (LocationIsActive = @LocationIsActive) " &
                         "ORDER BY LocationName, LocationDescription"
            Else
                ' Both text filters use LIKE with % on each side. Name "lab" and description ""
                ' give "%lab%" and "%%"; "%%" matches any non-NULL description, so rows with a
                ' NULL LocationDescription drop out even when no description was typed.
                strSQL = "SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes " &
                         "FROM eaLocation WHERE (LocationName LIKE @LocationName) " &
                         "AND (LocationDescription LIKE @LocationDescription) " &
                         "AND (LocationIsActive = @LocationIsActive) " &
                         "ORDER BY LocationName, LocationDescription"
            End If

            Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim FillCmd As SqlClient.SqlCommand

                FillCmd = New SqlClient.SqlCommand(strSQL, cnn)

                cnn.Open()

                With FillCmd
                    ' All four parameters are attached in both modes; one the SQL text does not
                    ' mention is declared but not used. AddWithValue has already set Value, so the
                    ' trailing assignment stores the same value again.
                    .Parameters.AddWithValue("@SiteID", lngSiteID).Value = lngSiteID
                    ' Characters such as % or _ in the caller's text are not escaped and act as
                    ' patterns; a Nothing name concatenates as "", giving "%%".
                    .Parameters.AddWithValue("@LocationName", "%" & strLocationName & "%").Value = "%" & strLocationName & "%"
                    ' Same wrapping for the description, used only in text mode.
                    .Parameters.AddWithValue("@LocationDescription", "%" & strLocationDescription & "%").Value = "%" & strLocationDescription & "%"
                    .Parameters.AddWithValue("@LocationIsActive", blnIsActive).Value = blnIsActive
                End With

                Dim da As New SqlClient.SqlDataAdapter(FillCmd)
                ' Fill adds the table "eaLocation" to dsReturn.
                da.Fill(dsReturn, "eaLocation")

                cnn.Close()
            End Using

        Catch ex As Exception
            ' Failures are logged and swallowed; when the failure came before Fill, the returned
            ' DataSet has no "eaLocation" table and Tables("eaLocation") gives Nothing.
            mdlLogging.LogError("Error " & ex.Message)
        End Try

        ' Always returns a DataSet, never Nothing.
        Return dsReturn

    End Function

    ''' <summary>
    ''' Location search whose WHERE clause grows from the arguments that are set: a SiteID of 0 or
    ''' less means all sites and a blank name means no text filter.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal blnIsActive As Boolean) As DataSet

        Dim dsReturn As DataSet = New DataSet
        Dim strSQL As String
        Dim strFilterClause As String

        Try

            ' The active flag always filters.
            strFilterClause = "WHERE (LocationIsActive = @LocationIsActive)"
            If lngSiteID > 0 Then
                ' Site 4 and "lab" give "WHERE (LocationIsActive = @LocationIsActive) AND (SiteID
                ' = @SiteID) AND (LocationName LIKE @LocationName OR LocationDescription LIKE
                ' @LocationName)".
                strFilterClause &= " AND (SiteID = @SiteID)"
            End If
            If Not String.IsNullOrWhiteSpace(strLocationName) Then
                ' One parameter serves both columns, so a match in either the name or the
                ' description is enough.
                strFilterClause &= " AND (LocationName LIKE @LocationName OR LocationDescription LIKE @LocationName)"
            End If

            ' Interpolation inserts only strFilterClause, which is built from fixed text; the
            ' caller's values reach the server only as parameters.
            strSQL = $"SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes " &
                $"FROM eaLocation {strFilterClause} " &
                "ORDER BY LocationName, LocationDescription;"

            Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Dim FillCmd As SqlClient.SqlCommand

                FillCmd = New SqlClient.SqlCommand(strSQL, cnn)

                cnn.Open()

                With FillCmd
                    .Parameters.AddWithValue("@SiteID", lngSiteID).Value = lngSiteID
                    ' The name is wrapped as "%lab%" and attached even when the clause does not
                    ' use it.
                    .Parameters.AddWithValue("@LocationName", "%" & strLocationName & "%").Value = "%" & strLocationName & "%"
                    .Parameters.AddWithValue("@LocationIsActive", blnIsActive).Value = blnIsActive
                End With

                Dim da As New SqlClient.SqlDataAdapter(FillCmd)
                ' Fill adds "eaLocation" ordered by name, then description.
                da.Fill(dsReturn, "eaLocation")

                cnn.Close()
            End Using

        Catch ex As Exception
            ' Logged and swallowed as in the four-argument search; the caller may receive a
            ' DataSet without the "eaLocation" table.
            mdlLogging.LogError("Error " & ex.Message)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Moves every eaAsset and iInventory row that points at lngLocationID onto the site's "N/A"
    ''' location, creating that location if needed, and returns the count ExecuteNonQuery reports;
    ''' exceptions are not caught.
    ''' </summary>
    Friend Shared Function DefaultAssetLocation(ByVal lngLocationID As Object, lngSiteID As Object) As Integer
        Dim intReturn As Integer = 0
        Dim strSQL As String

        ' The string literal spans two lines, so its newline and indentation become part of the
        ' SQL text, which the server treats as whitespace; both statements share the two
        ' parameters.
        strSQL = "UPDATE [eaAsset] SET [LocationID] = @DefaultLocationID WHERE [LocationID] = @LocationID; 
                      UPDATE [iInventory] SET [LocationID] = @DefaultLocationID WHERE [LocationID] = @LocationID;"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            ' lngSiteID arrives as Object and is converted to Long for GetID, which Option Strict
            ' Off permits; a value that cannot convert throws InvalidCastException. The lookup and
            ' any insert run on cnn before the updates.
            Dim lngDefaultLocationID As Long = GetID(cnn, lngSiteID, "N/A")

            Using cmd As New SqlCommand(strSQL, cnn)
                ' The (String, Object) SqlParameter constructor infers BigInt from the Long.
                cmd.Parameters.Add(New SqlParameter("@DefaultLocationID", lngDefaultLocationID))
                ' The SQL type follows the runtime type of lngLocationID; if it is the "N/A"
                ' location itself, the rows are rewritten with the same value.
                cmd.Parameters.Add(New SqlParameter("@LocationID", lngLocationID))
                ' Both statements run in one batch; 0 means no asset or inventory row referenced
                ' the location.
                intReturn = cmd.ExecuteNonQuery
            End Using

            cnn.Close()
        End Using

        ' Rows affected across the batch.
        Return intReturn
    End Function

    ''' <summary>
    ''' True when at least one non-consumable, non-disposed asset sits at the location, checked on a
    ''' private connection.
    ''' </summary>
    Friend Shared Function HasAssets(ByVal lngLocationID As Object) As Boolean
        Dim intReturn As Integer = 0
        Dim strSQL As String

        ' Consumable or disposed assets are not counted, so a location holding only those reports
        ' False.
        strSQL = "SELECT COUNT(*) FROM [eaAsset] WHERE [LocationID] = @LocationID AND [AssetIsConsumable] = 0 AND [AssetIsDisposed] = 0;"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strSQL, cnn)
                ' Because lngLocationID is declared Object, the (String, Object) constructor is
                ' chosen and the SQL type follows the runtime value, such as BigInt for a boxed
                ' Long or Int for a boxed Integer.
                cmd.Parameters.Add(New SqlParameter("@LocationID", lngLocationID))
                ' COUNT(*) returns an int, cast directly to Integer.
                intReturn = CType(cmd.ExecuteScalar, Integer)
            End Using

            cnn.Close()
        End Using

        ' Any positive count means True.
        Return (intReturn > 0)
    End Function

    ''' <summary>
    ''' Counterpart for consumables: True when inventory rows at the location belong to consumable,
    ''' non-disposed assets.
    ''' </summary>
    Friend Shared Function HasInventories(ByVal lngLocationID As Object) As Boolean
        Dim intReturn As Integer = 0
        Dim strSQL As String

        ' The inner join drops inventory rows whose AssetID has no eaAsset match; only consumable,
        ' non-disposed assets count.
        strSQL = "SELECT COUNT(i.InventoryID) FROM [iInventory] i INNER JOIN [eaAsset] a ON a.[AssetID] = i.[AssetID] 
                        WHERE i.[LocationID] = @LocationID AND a.[AssetIsConsumable] = 1 AND a.[AssetIsDisposed] = 0;"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strSQL, cnn)
                ' SQL type inferred from the runtime value of the Object argument.
                cmd.Parameters.Add(New SqlParameter("@LocationID", lngLocationID))
                intReturn = CType(cmd.ExecuteScalar, Integer)
            End Using

            cnn.Close()
        End Using

        ' Any positive count means True.
        Return (intReturn > 0)
    End Function

    Public Shared Function ChangeStatus(ByVal lngLocationID As Long, blnIsActive As Boolean) As Long
        ' toggle status here
        Update(lngLocationID, New SqlParameter("@LocationIsActive", blnIsActive))

        ' without an insert, nothing is returned
        Return -1
    End Function

    ''' <summary>
    ''' Like the first Insert but also stores LocationGuid; it has no separate thread-abort catch,
    ''' so every failure passes through the single wrapping catch.
    ''' </summary>
    Friend Shared Function Insert(ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean, ByVal gLocationGuid As System.Guid) As Long
        Try
            Dim strSQL As String

            ' LocationGuid is added to the column list; LocationID is still generated by the
            ' server.
            strSQL = "INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive], [LocationGuid]) VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive, @LocationGuid)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()

                Using cmdInsert As New SqlCommand(strSQL, cnn)
                    cmdInsert.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    cmdInsert.Parameters.Add("@LocationName", SqlDbType.NVarChar).Value = strLocationName
                    cmdInsert.Parameters.Add("@LocationDescription", SqlDbType.NVarChar).Value = strLocationDescription
                    cmdInsert.Parameters.Add("@LocationNotes", SqlDbType.NVarChar).Value = strLocationNotes
                    cmdInsert.Parameters.Add("@LocationIsActive", SqlDbType.Bit).Value = blnLocationIsActive
                    ' The Guid is sent as uniqueidentifier.
                    cmdInsert.Parameters.Add("@LocationGuid", SqlDbType.UniqueIdentifier).Value = gLocationGuid
                    cmdInsert.ExecuteNonQuery()
                End Using

                ' Read on the same connection so @@Identity refers to this INSERT.
                Using cmdFetchIdentity As New SqlCommand("SELECT @@Identity", cnn)
                    Insert = CType(cmdFetchIdentity.ExecuteScalar(), Long)
                End Using

                cnn.Close()
            End Using

        Catch ex As Exception

            ' Wrapped with the same Insert message as the other overloads.
            Throw New ApplicationException("clseaLocation.Insert: Error inserting record to table ""eaLocation"": " & ex.Message, ex)

        End Try
    End Function

End Class
