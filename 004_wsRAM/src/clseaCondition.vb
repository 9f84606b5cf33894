' Reads and writes rows of the eaCondition table (ConditionID, ConditionDescription,
' ConditionIsActive) through parameterized SqlClient commands, and returns results as a single
' DataRow, a DataTable or a DataSet. The insert, update, select and delete operations each come in
' three forms. One opens and closes its own connection from
' ApplicationVariables.gConnectionString, one runs on a connection the caller owns, and one also
' enlists the caller's SqlTransaction so that several calls can share one unit of work. Filtered
' selects and partial updates turn each SqlParameter name into a column name, the Like variants
' use LIKE for string values, and the Sort variants append an ORDER BY text that ValidateOrderBy
' checks first. LookupDataRowFromTable and LookupDataTableFromTable filter a DataTable that is
' already loaded, and GetID finds a ConditionID by description, inserting an active row when none
' exists.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Class: clseaCondition
''' Data access functions for table: eaCondition
''' </summary>
Friend NotInheritable Class clseaCondition

#Region "INSERT_Functions"
    ''' <summary>
    ''' Insert record into table "eaCondition". Uses ApplicationVariables.gConnectionString to connect to the database.
    ''' </summary>
    Friend Shared Function Insert(strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    ) As Long

        ' Apart from GetID, every Friend method has this shape: ThreadAbortException passes
        ' through unchanged and any other failure is rewrapped as ApplicationException. Here the
        ' insert and the identity read-back run back to back on one private connection.
        Try

            ' ConditionID is left out of the column list, so the database generates it, and the
            ' generated value is read back further down and returned to the caller.
            Dim strInsertSQL As String = "INSERT INTO [eaCondition] ([ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionDescription, @ConditionIsActive)"

            ' The connection is opened for this call alone and uses no SqlTransaction the caller
            ' may hold, so this insert cannot be rolled back together with the caller's other
            ' work.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdInsert As New SqlCommand(strInsertSQL, cnnDB)

                    ' NVarChar is given without a size, so the size comes from the string passed
                    ' in. A Nothing description leaves the parameter without a value, and SQL
                    ' Server rejects the statement because the parameter was not supplied.
                    cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                    ' The Boolean is sent as a bit: True becomes 1 and False becomes 0.
                    cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                    cmdInsert.ExecuteNonQuery()

                End Using

                ' The identity query must run on the same open connection, after ExecuteNonQuery
                ' and before Close. @@Identity reports the last identity value created in this
                ' session, and a new connection would be a new session that has not inserted
                ' anything.
                Using cmdAutoNumber As New SqlCommand("SELECT @@Identity", cnnDB)
                    ' @@Identity comes back as a numeric(38,0), which SqlClient maps to Decimal,
                    ' and CLng turns that into the Long this function returns.
                    Insert = CLng(cmdAutoNumber.ExecuteScalar())
                End Using

                ' Runs only on the success path. If an earlier step throws, End Using still closes
                ' and disposes the connection.
                cnnDB.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Rethrown as is, so an aborting thread is reported as a ThreadAbortException and not
            ' swallowed into the ApplicationException below.
            Throw

        Catch Ex As Exception

            ' The message starts with the method and table name, and the original SqlException or
            ' cast error is kept as InnerException for diagnosis.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert record into table "eaCondition". Uses ApplicationVariables.gConnectionString to connect to the database.
    ''' </summary>
    Friend Shared Sub Insert(lngConditionID As Long, _
        strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    )

        ' Inserts a row with a ConditionID chosen by the caller instead of one generated by the
        ' database, using a private connection that is opened and closed here.
        Try

            ' IDENTITY_INSERT is a session setting, and only one table per session can have it ON,
            ' so ON, INSERT and OFF go in one batch on a private connection. SET IDENTITY_INSERT
            ' needs table ownership or ALTER permission. If the explicit ID is above the current
            ' identity value, SQL Server moves the identity up to it: inserting 500 while the
            ' current value is 20 makes the next generated ID 501 with an increment of 1.
            Dim strInsertSQL As String = "SET IDENTITY_INSERT [eaCondition] ON; INSERT INTO [eaCondition] ([ConditionID], [ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionID, @ConditionDescription, @ConditionIsActive); SET IDENTITY_INSERT [eaCondition] OFF"

            ' A fresh connection keeps the IDENTITY_INSERT setting away from any connection the
            ' caller is using.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdInsert As New SqlCommand(strInsertSQL, cnnDB)

                    ' The statement turns IDENTITY_INSERT ON for eaCondition around the insert.
                    cmdInsert.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                    ' Same typing as the generated-ID overload. The explicit @ConditionID above is
                    ' sent as BigInt to match the Long argument.
                    cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                    cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                    ' Nothing is read back, because the caller already supplied the ID, so this
                    ' overload is a Sub.
                    cmdInsert.ExecuteNonQuery()

                End Using
                ' Explicit close on success. End Using still closes the connection when an
                ' exception skips this line.
                cnnDB.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' A thread abort is passed on unchanged and is not rewrapped.
            Throw

        Catch Ex As Exception

            ' Both Insert overloads that open their own connection use the same message prefix, so
            ' the message alone does not show whether an explicit ID was involved.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub


    ''' <summary>
    ''' Insert record into table "eaCondition". Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function Insert(scConnection As SqlConnection, strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    ) As Long

        ' scConnection must already be open, because ExecuteNonQuery does not open it, and the
        ' method leaves it open for the caller. If that connection has a pending local
        ' transaction, SqlClient refuses to run these commands because they carry none; the
        ' transaction overload is the one to use then.
        Try

            ' Same column list as the private-connection version: the database assigns
            ' ConditionID.
            Dim strInsertSQL As String = "INSERT INTO [eaCondition] ([ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionDescription, @ConditionIsActive)"

            ' The command borrows the caller's connection and disposes only itself at End Using.
            ' The connection stays with the caller.
            Using cmdInsert As New SqlCommand(strInsertSQL, scConnection)

                cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                cmdInsert.ExecuteNonQuery()

            End Using

            ' Both commands run on scConnection's session, which is what lets @@Identity see the
            ' value generated by the insert just above.
            Using cmdAutoNumber As New SqlCommand("SELECT @@Identity", scConnection)
                ' The Decimal from @@Identity is converted with CLng and becomes the return value.
                Insert = CLng(cmdAutoNumber.ExecuteScalar())
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' The thread abort goes to the caller unchanged.
            Throw

        Catch Ex As Exception

            ' Other failures, including a closed scConnection, arrive as ApplicationException with
            ' the original exception inside.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert record into table "eaCondition". Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As SqlConnection, lngConditionID As Long, _
        strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    )

        ' Inserts a row with a caller-chosen ConditionID on the caller's open connection and
        ' returns nothing.
        Try

            ' No IDENTITY_INSERT switch is sent in this text. An explicit ConditionID is accepted
            ' only if the caller's session already has IDENTITY_INSERT ON for eaCondition, or if
            ' the column is not an identity column.
            Dim strInsertSQL As String = "INSERT INTO [eaCondition] ([ConditionID], [ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionID, @ConditionDescription, @ConditionIsActive)"

            ' Runs on scConnection without a transaction, so scConnection must be open and must
            ' have no pending SqlTransaction.
            Using cmdInsert As New SqlCommand(strInsertSQL, scConnection)

                cmdInsert.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                ' The affected-row count from ExecuteNonQuery is not used.
                cmdInsert.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts pass through unwrapped.
            Throw

        Catch Ex As Exception

            ' Any SQL error, such as a rejected explicit ID, reaches the caller wrapped with the
            ' Insert prefix.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert record into table "eaCondition". Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    ) As Long

        ' Runs inside stTransaction, so the new row becomes visible to other sessions only when
        ' the caller commits. If the caller rolls back, the row disappears, but the identity value
        ' returned here stays used up and is not handed out again.
        Try

            ' The database generates ConditionID, and it is read back inside the same transaction
            ' further down.
            Dim strInsertSQL As String = "INSERT INTO [eaCondition] ([ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionDescription, @ConditionIsActive)"

            ' stTransaction must belong to scConnection; SqlClient rejects a command whose
            ' transaction was started on a different connection.
            Using cmdInsert As New SqlCommand(strInsertSQL, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                ' If this throws, the transaction is left to the caller to roll back; nothing here
                ' commits or rolls back.
                cmdInsert.ExecuteNonQuery()

            End Using

            ' The identity query also carries stTransaction, because SqlClient refuses a command
            ' without one on a connection that has a pending transaction.
            Using cmdAutoNumber As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' Decimal from @@Identity converted to Long and returned.
                Insert = CLng(cmdAutoNumber.ExecuteScalar())
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on unchanged so thread aborts keep their own type.
            Throw

        Catch Ex As Exception

            ' The caller still owns stTransaction and decides whether to roll back after this
            ' wrapped error.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Insert record into table "eaCondition". Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long, _
        strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    )

        ' Explicit-ID insert within the caller's transaction, with no identity read-back.
        Try

            ' As with the connection-only overload, no IDENTITY_INSERT switch is sent. The caller
            ' can issue SET IDENTITY_INSERT [eaCondition] ON earlier in the same session and
            ' transaction for an explicit ID to be accepted.
            Dim strInsertSQL As String = "INSERT INTO [eaCondition] ([ConditionID], [ConditionDescription], [ConditionIsActive]) " & _
                "VALUES (@ConditionID, @ConditionDescription, @ConditionIsActive)"

            ' Connection and transaction must match, as in the other transaction overloads.
            Using cmdInsert As New SqlCommand(strInsertSQL, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmdInsert.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdInsert.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                ' The row count is discarded. Commit or rollback is the caller's job.
                cmdInsert.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts are not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped error. stTransaction remains open for the caller to handle.
            Throw New ApplicationException("clseaCondition.Insert: Error inserting record to table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

#End Region

#Region "UPDATE_Functions"

    ''' <summary>
    ''' Updates record in table "eaCondition". Uses ApplicationVariables.gConnectionString to connect to the database.
    ''' </summary>
    Friend Shared Sub Update(lngConditionID As Long, strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    )

        ' Overwrites both data columns of the row with the given ConditionID on a private
        ' connection.
        Try

            ' Both columns are always set, so a caller who wants to change only one must pass the
            ' current value of the other; the ParamArray overload below sets only chosen columns.
            Dim strUpdateSQL As String = "UPDATE [eaCondition] SET [ConditionDescription] = @ConditionDescription, " & _
                "[ConditionIsActive] = @ConditionIsActive WHERE [ConditionID] = @ConditionID"

            ' A private connection, so the update commits on its own and cannot join a caller's
            ' transaction.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdUpdate As New SqlCommand(strUpdateSQL, cnnDB)

                    ' BigInt matches the Long key used throughout this class.
                    cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                    cmdUpdate.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                    cmdUpdate.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                    ' The affected-row count is discarded. An unknown ConditionID updates zero
                    ' rows and raises no error.
                    cmdUpdate.ExecuteNonQuery()

                End Using
                ' End Using closes the connection when an exception skips this line.
                cnnDB.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' The thread abort is rethrown untouched.
            Throw

        Catch Ex As Exception

            ' Failures come back with the Update prefix and the original exception as
            ' InnerException.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates record in table "eaCondition" by lngConditionID.
    ''' </summary>
    Friend Shared Sub Update(lngConditionID As Long, ParamArray aspParams() As SqlParameter)

        ' Partial update: only the columns named by the caller's parameters are set.
        Dim strSQL As String
        ' Collects one "[Column] = @Column" term per parameter, in the order the parameters are
        ' passed.
        Dim columnList As New List(Of String)()

        Try

            ' Example: Update(7, New SqlParameter("@ConditionIsActive", False)) builds "UPDATE
            ' [eaCondition] SET [ConditionIsActive] = @ConditionIsActive WHERE [ConditionID] =
            ' @ConditionID".
            For Each par As SqlParameter In aspParams

                ' Each parameter name doubles as the column name and the SQL placeholder, so it
                ' must start with '@'. The exception thrown here is caught below and wrapped again
                ' with the Update prefix.
                If par.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

                End If

                ' TrimStart removes the leading '@' to form the bracketed column name, while the
                ' full name stays as the placeholder bound to the parameter's value.
                columnList.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

            Next

            ' With no parameters the SET list is empty, so the server rejects "SET  WHERE" and the
            ' caller receives the wrapped SQL error.
            strSQL = "UPDATE [eaCondition] SET " & String.Join(", ", columnList.ToArray()) & " WHERE [ConditionID] = @ConditionID"

            ' A private connection is used for this partial update, as in the full Update above.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()

                ' The text is built before the connection opens, so a bad parameter name fails
                ' without reaching the database.
                Using cmdUpdate As New SqlCommand(strSQL, cnnDB)

                    ' Added ahead of the caller's parameters. The fixed WHERE text filters on it
                    ' whichever columns are being set.
                    cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID

                    ' A SqlParameter can belong to only one command's collection at a time, and
                    ' AddRange throws ArgumentException for one that is still attached elsewhere.
                    ' The same parameter objects therefore cannot simply be passed to a second
                    ' call.
                    cmdUpdate.Parameters.AddRange(aspParams)
                    ' The row count is ignored. An unknown ConditionID changes nothing and raises
                    ' no error.
                    cmdUpdate.ExecuteNonQuery()

                End Using

                ' Success-path close. End Using covers the failure path.
                cnnDB.Close()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Rethrown unchanged.
            Throw

        Catch Ex As Exception

            ' The missing-'@' error and SQL errors both arrive here and leave as
            ' ApplicationException with the Update prefix.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates record in table "eaCondition". Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, lngConditionID As Long, strConditionDescription As String, _
        blnConditionIsActive As Boolean _
    )

        ' Full two-column update on the caller's connection. It must be open, must have no pending
        ' transaction, and stays open afterwards.
        Try

            ' Same statement as the private-connection full update: both data columns are
            ' overwritten.
            Dim strUpdateSQL As String = "UPDATE [eaCondition] SET [ConditionDescription] = @ConditionDescription, " & _
                "[ConditionIsActive] = @ConditionIsActive WHERE [ConditionID] = @ConditionID"

            ' Only the command is disposed; scConnection belongs to the caller.
            Using cmdUpdate As New SqlCommand(strUpdateSQL, scConnection)

                cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmdUpdate.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdUpdate.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                ' Zero affected rows, for an unknown ID, passes silently.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts pass through.
            Throw

        Catch Ex As Exception

            ' Wrapped with the Update prefix; the original exception is kept inside.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub


    ''' <summary>
    ''' Updates record in table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, lngConditionID As Long, ParamArray aspParams() As SqlParameter)

        ' Partial update on the caller's open connection, built from parameter names exactly as in
        ' the private-connection version.
        Dim strSQL As String
        ' One "[Column] = @Column" entry per caller parameter.
        Dim columnList As New List(Of String)()

        Try

            ' Each name must carry its '@'. The check runs for each parameter before any SQL text
            ' is sent.
            For Each par As SqlParameter In aspParams

                ' A name such as "ConditionIsActive" without '@' is refused here and then wrapped
                ' by the Catch below.
                If par.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

                End If

                ' Example: "@ConditionDescription" becomes "[ConditionDescription] =
                ' @ConditionDescription".
                columnList.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

            Next

            ' An empty aspParams leaves SET with nothing after it, and the server rejects the
            ' statement.
            strSQL = "UPDATE [eaCondition] SET " & String.Join(", ", columnList.ToArray()) & " WHERE [ConditionID] = @ConditionID"

            ' The command carries no transaction, so a pending transaction on scConnection makes
            ' SqlClient refuse it.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection)

                ' The key parameter is added first, and the WHERE clause filters on it.
                cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID

                ' The caller's parameters are attached to this command; the same objects cannot be
                ' reused in another call without first removing them from this collection.
                cmdUpdate.Parameters.AddRange(aspParams)
                ' The row count is not checked.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts are rethrown as they are.
            Throw

        Catch Ex As Exception

            ' Wrapped with the Update prefix.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates record in table "eaCondition". Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long, _
        strConditionDescription As String, blnConditionIsActive As Boolean _
    )

        ' Full two-column update inside the caller's transaction. The change is visible to others
        ' only after the caller commits.
        Try

            ' Both columns are written, as in the other full-update overloads.
            Dim strUpdateSQL As String = "UPDATE [eaCondition] SET [ConditionDescription] = @ConditionDescription, " & _
                "[ConditionIsActive] = @ConditionIsActive WHERE [ConditionID] = @ConditionID"

            ' stTransaction must belong to scConnection, or SqlClient rejects the command.
            Using cmdUpdate As New SqlCommand(strUpdateSQL, scConnection, stTransaction)

                cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmdUpdate.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar).Value = strConditionDescription
                cmdUpdate.Parameters.Add("@ConditionIsActive", SqlDbType.Bit).Value = blnConditionIsActive
                ' Nothing here commits; the caller's transaction decides the outcome.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped error. The caller still holds stTransaction and decides on rollback.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub


    ''' <summary>
    ''' Updates record in table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long, ParamArray aspParams() As SqlParameter)

        ' Partial update inside the caller's transaction, with SET terms built from parameter
        ' names.
        Dim strSQL As String
        ' Holds the SET terms in parameter order.
        Dim columnList As New List(Of String)

        Try

            ' Validates and converts each parameter before the command exists.
            For Each par As SqlParameter In aspParams

                ' A name lacking '@' stops the method before anything is sent within the
                ' transaction.
                If par.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)

                End If

                ' The leading '@' is stripped to get the column name; the placeholder keeps it.
                columnList.Add("[" & par.ParameterName.TrimStart("@"c) & "] = " & par.ParameterName)

            Next

            ' No parameters gives an empty SET list, which the server rejects inside the caller's
            ' transaction.
            strSQL = "UPDATE [eaCondition] SET " & String.Join(", ", columnList.ToArray()) & " WHERE [ConditionID] = @ConditionID"

            ' Runs with stTransaction, so the update takes part in the caller's unit of work.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The key parameter is added ahead of the caller's parameters, and the WHERE
                ' clause filters on it.
                cmdUpdate.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                ' These parameter objects now belong to this command's collection, so they cannot
                ' be attached to another call.
                cmdUpdate.Parameters.AddRange(aspParams)
                ' Zero rows affected is not treated as an error.
                cmdUpdate.ExecuteNonQuery()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts are passed on.
            Throw

        Catch Ex As Exception

            ' Wrapped. Rollback, if wanted, is the caller's job.
            Throw New ApplicationException("clseaCondition.Update: Error updating record in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

#End Region

#Region "ORDER_BY_Validation"

    ''' <summary>
    ''' Allows only column names, brackets, commas, dots and sort keywords in an ORDER BY clause.
    ''' </summary>
    Private Shared Function ValidateOrderBy(strOrderBy As String) As String

        ' Only a comma-separated list of column names, each with an optional ASC or DESC, is accepted.
        ' "[ConditionDescription] DESC, ConditionID" passes. Any text with a quote, semicolon,
        ' parenthesis or hyphen is rejected, which keeps those characters out of the ORDER BY text
        ' that is concatenated into the statement. Null or empty skips the check and comes back as
        ' a constant sort, so ORDER BY always has an expression.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' (?i) makes the match case-insensitive, so "asc" and "Desc" pass, and ^ and $ force the
        ' whole text to fit the pattern. A name is either a bracketed run of word characters and
        ' spaces or a bare word, optionally dotted, so "[Condition Description] desc,
        ' dbo.eaCondition.ConditionID" is accepted.
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then

            ' Thrown before any SQL runs. Callers evaluate this inside their own Try, so the text
            ' reaches the caller again wrapped, as "clseaCondition.GetDataTable: Error ...:
            ' Invalid ORDER BY clause: ...", with this exception as InnerException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)

        End If

        ' Accepted text is returned unchanged, keeping its spacing and case, and callers append it
        ' directly after " ORDER BY ".
        Return strOrderBy

    End Function

#End Region

#Region "SELECT_DATAROW_Functions"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. There is no
    ''' WHERE and no ORDER BY, so every row is loaded into memory, and which row comes first depends
    ''' on the order SQL Server returns them.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        ' Preset so that an empty result returns Nothing explicitly.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' A private connection from ApplicationVariables.gConnectionString is opened and
            ' closed within this call.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        Using dtbDB As New DataTable("eaCondition")

                            ' Fill reads the whole result before the row count is checked.
                            adpDB.Fill(dtbDB)
                            ' The row returned is Rows(0) of the table filled here.
                            If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                        End Using

                    End Using

                End Using
                ' End Using closes the connection if Fill throws.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts pass through.
            Throw

        Catch Ex As Exception

            ' The message uses the GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is the result when no row matches.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Each parameter becomes one equality term, in the order passed.
            For Each objParam In aspParams

                ' The '@' check runs before the connection opens, so bad names never reach the
                ' server.
                If objParam.ParameterName.StartsWith("@") = False Then

                    ' Caught below and rewrapped, so the caller sees this text after the
                    ' GetDataRow prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Trim strips '@' from both ends of the name to get the column, while the
                ' placeholder keeps the full name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' With no parameters the query has no WHERE, and the method behaves like GetDataRow().
            If columnList.Count > 0 Then

                ' Join is the Visual Basic Strings.Join, and " AND " means a row must satisfy
                ' every term. A DBNull value never matches through "=" under the default
                ' ANSI_NULLS setting.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The caller's SqlParameter objects join this command's collection and cannot
                    ' be attached to a second command afterwards.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        Using dtbDB As New DataTable("eaCondition")

                            adpDB.Fill(dtbDB)
                            ' Only the first matching row is returned; further matches are
                            ' dropped.
                            If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                        End Using

                    End Using

                End Using
                ' Closed here on success, and by End Using otherwise.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Rethrown unchanged.
            Throw

        Catch Ex As Exception

            ' Missing-'@' errors and SQL errors both leave as ApplicationException.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is returned when no row matches.
        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Each term is built from the parameter's name and the runtime type of its value.
            For Each objParam In aspParams

                ' Names must start with '@'; others are refused before the query runs.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The choice depends on the value's runtime type. A String gets LIKE, where '%'
                ' matches any run of characters and '_' a single one. Other types, including
                ' DBNull, get "=".
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "@ConditionDescription" with a String value becomes
                    ' "[ConditionDescription] LIKE @ConditionDescription".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Non-string values such as Boolean or Long use equality; a DBNull value
                    ' matches no row here.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' An empty parameter list removes the WHERE clause, and the first row of the table is
            ' returned.
            If columnList.Count > 0 Then

                ' Every term must hold, because they are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' These parameter objects become owned by this command's collection.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        Using dtbDB As New DataTable("eaCondition")

                            adpDB.Fill(dtbDB)
                            ' Only the first matching row is kept, and the order is not fixed
                            ' because there is no ORDER BY.
                            If dtbDB.Rows.Count > 0 Then GetDataRowLike = dtbDB.Rows(0)

                        End Using

                    End Using

                End Using
                ' Success-path close; End Using also covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts are not wrapped.
            Throw

        Catch Ex As Exception

            ' The message says GetDataRow rather than GetDataRowLike, so logs do not separate the
            ' two.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetDataRow(lngConditionID As Long) As DataRow

        ' Returns the row with the given ConditionID, or Nothing when no row has that ID.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            ' Fixed text with the key as its only filter, so no parameter-name handling is needed.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            ' A private connection is opened and closed within this call.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' AddWithValue infers BigInt from the Long argument, matching the explicit
                    ' BigInt used by Insert and Update.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        Using dtbDB As New DataTable("eaCondition")

                            adpDB.Fill(dtbDB)
                            ' First row of the result, or Nothing when the ID is absent.
                            If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                        End Using

                    End Using

                End Using
                ' End Using closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on unchanged.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATATABLE_Functions"

    ''' <summary>
    ''' Loads the whole table into a new DataTable named eaCondition. An empty table comes back as
    ''' an empty DataTable, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        Try

            Dim strSQL As String

            ' No filter and no sort, so row order is whatever the server returns.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' A private connection is opened and closed within this call.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' The result is created before Fill. If Fill throws, the Catch rethrows,
                        ' so no partly filled table is returned.
                        GetDataTable = New DataTable("eaCondition")
                        ' Fill appends every row of the result to the new table.
                        adpDB.Fill(GetDataTable)

                    End Using

                End Using
                ' End Using covers the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table, sorted by the caller's ORDER BY text. "ConditionDescription DESC" sorts by
    ''' description from Z to A. Nothing or "" becomes "ORDER BY (SELECT NULL)", which leaves the
    ''' order unspecified.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable

        Try

            Dim strSQL As String

            ' ValidateOrderBy runs while the string is built, before any connection opens, so a
            ' rejected sort text costs no round trip.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' A private connection is used, as in GetDataTable().
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A new table named eaCondition receives the sorted rows in server order.
                        GetDataTableSort = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTableSort)

                    End Using

                End Using
                ' End Using closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Thread aborts pass through.
            Throw

        Catch Ex As Exception

            ' The prefix says GetDataTable, so sort failures read like plain GetDataTable
            ' failures.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns all rows whose columns equal every parameter value, as a new DataTable. No match
    ''' gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One "[Column] = @Column" term per parameter.
            For Each objParam In aspParams

                ' The '@' check comes first, before any SQL is sent.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Trim drops '@' from both ends to form the bracketed column name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters means no WHERE, which is the same as GetDataTable().
            If columnList.Count > 0 Then

                ' Terms joined by AND; a DBNull value matches no row through "=".
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The caller's parameters are bound here and stay attached to this command's
                    ' collection.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A fresh table is filled on each call.
                        GetDataTable = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTable)

                    End Using

                End Using
                ' End Using also closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Rethrown as it is.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataTable prefix, whether the error was a bad name or a SQL
            ' failure.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Builds the equality terms in the order the parameters are passed.
            For Each objParam In aspParams

                ' A name without '@' fails here, before the ORDER BY text is checked.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' Without parameters the result is the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE is added before ORDER BY, the order SQL requires.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' ValidateOrderBy either returns the text unchanged, returns "(SELECT NULL)" for empty
            ' input, or throws.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameters bind to the WHERE placeholders; the ORDER BY text has none.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A new table receives the sorted result.
                        GetDataTableSort = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTableSort)

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Message prefix GetDataTable, shared with the unsorted overloads.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Table version of the LIKE search. String values use LIKE with caller-supplied wildcards,
    ''' other values use "=", and every match is returned.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator for each parameter is chosen by the runtime type of its value.
            For Each objParam In aspParams

                ' Names need a leading '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' A String value, including "", takes the LIKE branch; LIKE '' matches only empty
                ' descriptions.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: @ConditionDescription = "%road%" returns every row whose
                    ' description contains "road".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Booleans and numbers compare with "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns the whole table.
            If columnList.Count > 0 Then

                ' All terms must hold.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameter objects become bound to this command.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A new table is filled with every matching row.
                        GetDataTableLike = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTableLike)

                    End Using

                End Using
                ' End Using covers the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Reported under the GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter, as in GetDataTableLike.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The runtime type decides: String means LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards in the value are matched by the server.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' Without parameters the whole table is sorted and returned.
            If columnList.Count > 0 Then

                ' WHERE comes before the ORDER BY appended next.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort text is validated before the connection opens.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameters serve only the WHERE placeholders.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A new table is filled with the sorted matches.
                        GetDataTableLikeSort = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTableLikeSort)

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Shares the GetDataTable message prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetDataTable(lngConditionID As Long) As DataTable

        ' Rows with the given ConditionID as a DataTable. An absent ID gives an empty table, not
        ' Nothing.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' BigInt is inferred from the Long.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' A new table is filled on each call.
                        GetDataTable = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTable)

                    End Using

                End Using
                ' End Using handles the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, lngConditionID As Long) As DataTable

        ' Rows for one ConditionID, sorted by the caller's text; an absent ID gives an empty
        ' table.
        Try

            Dim strSQL As String

            ' The ORDER BY comes after the fixed WHERE and is checked by ValidateOrderBy first.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The key parameter is typed BigInt from the Long.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        ' The sorted result goes into a new table.
                        GetDataTableSort = New DataTable("eaCondition")
                        adpDB.Fill(GetDataTableSort)

                    End Using

                End Using
                ' End Using closes the connection if Fill fails.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Rethrown unchanged.
            Throw

        Catch Ex As Exception

            ' Reported with the GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATASET_Functions"

    ''' <summary>
    ''' Loads the whole table into a new DataSet. Fill names the table it creates "eaCondition", so
    ''' callers read it as Tables("eaCondition").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        Try

            Dim strSQL As String

            ' No filter and no sort.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' A private connection is opened and closed within this call.
            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSet = New DataSet
                        ' Passing the name to Fill decides the DataTable name inside the DataSet.
                        adpDB.Fill(GetDataSet, "eaCondition")

                    End Using

                End Using
                ' End Using covers the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted by the caller's text, returned in a DataSet whose table is named
    ''' eaCondition.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet

        Try

            Dim strSQL As String

            ' Empty sort text yields "ORDER BY (SELECT NULL)", which leaves the order unspecified.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet
                        ' The sorted rows land in Tables("eaCondition").
                        adpDB.Fill(GetDataSetSort, "eaCondition")

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix, shared with the unsorted version.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter from parameter names, with the result wrapped in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One equality term per parameter.
            For Each objParam In aspParams

                ' A name must start with '@', or the call fails before any SQL is sent.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column is the name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND joins the terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameter objects are bound to this command and cannot be added to
                    ' another.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSet = New DataSet
                        ' The matches go into a table named eaCondition.
                        adpDB.Fill(GetDataSet, "eaCondition")

                    End Using

                End Using
                ' End Using covers the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus the caller's sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column is derived from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' With no parameters, the whole table is sorted.
            If columnList.Count > 0 Then

                ' WHERE precedes ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort text is checked before the connection opens.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' Parameters bind to the WHERE placeholders.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet
                        ' The sorted matches go into Tables("eaCondition").
                        adpDB.Fill(GetDataSetSort, "eaCondition")

                    End Using

                End Using
                ' End Using closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search for strings and equality for other types, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator depends on each value's runtime type.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' String values use LIKE, so "%" and "_" in them are wildcards.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "Dry%" matches every description beginning with "Dry".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Non-string values use "="; DBNull matches nothing.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns the whole table.
            If columnList.Count > 0 Then

                ' All terms must hold.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameter objects are now bound to this command.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSetLike = New DataSet
                        ' The matches go into a table named eaCondition.
                        adpDB.Fill(GetDataSetLike, "eaCondition")

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search plus the caller's sort, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter by value type.
            For Each objParam In aspParams

                ' The '@' check runs before anything else.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' The caller supplies the wildcards inside the value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' Without parameters, every row is sorted and returned.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The ORDER BY is validated, then appended after WHERE.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' Parameters bind only to WHERE placeholders.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSetLikeSort = New DataSet
                        ' The sorted matches fill Tables("eaCondition").
                        adpDB.Fill(GetDataSetLikeSort, "eaCondition")

                    End Using

                End Using
                ' End Using closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetDataSet(lngConditionID As Long) As DataSet

        ' Rows with the given ConditionID, in a DataSet. An absent ID leaves the eaCondition table
        ' with no rows.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' BigInt is inferred from the Long.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSet = New DataSet
                        ' The rows go into Tables("eaCondition").
                        adpDB.Fill(GetDataSet, "eaCondition")

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, lngConditionID As Long) As DataSet

        ' One ConditionID's rows, sorted by the caller's text, in a DataSet.
        Try

            Dim strSQL As String

            ' The validated ORDER BY follows the key filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The key is typed BigInt from the Long.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetDataSetSort = New DataSet
                        ' The result goes into Tables("eaCondition").
                        adpDB.Fill(GetDataSetSort, "eaCondition")

                    End Using

                End Using
                ' End Using closes the connection on failure.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID
    ''' </summary>
    Friend Shared Function GetRecord(lngConditionID As Long) As DataSet

        ' Runs the same query as GetDataSet(lngConditionID); only the error prefix, GetRecord,
        ' differs.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The Long key is sent as BigInt.
                    cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetRecord = New DataSet
                        ' The table inside the DataSet is named eaCondition.
                        adpDB.Fill(GetRecord, "eaCondition")

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Reported under GetRecord.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter from parameters; same result as GetDataSet(ParamArray) but with the
    ''' GetRecord error prefix.
    ''' </summary>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives the whole table.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameter objects bind to this command.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetRecord = New DataSet
                        ' The matches go into Tables("eaCondition").
                        adpDB.Fill(GetRecord, "eaCondition")

                    End Using

                End Using
                ' End Using covers the failure path.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE version of GetRecord: strings use LIKE with caller wildcards, other types use "=".
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per parameter from the value's type.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "%ice" matches descriptions ending in "ice".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' All terms must hold.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            Using cnnDB As New SqlConnection(ApplicationVariables.gConnectionString)

                cnnDB.Open()
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' The parameter objects are bound to this command.
                    cmdDB.Parameters.AddRange(aspParams)

                    Using adpDB As New SqlDataAdapter(cmdDB)

                        GetRecordLike = New DataSet
                        ' The matches go into Tables("eaCondition").
                        adpDB.Fill(GetRecordLike, "eaCondition")

                    End Using

                End Using
                ' End Using covers failures.
                cnnDB.Close()

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Prefix GetRecord, as in the exact-match version.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATAROW_CON_Functions"

    ''' <summary>
    ''' First row of the whole table, read over the caller's connection. SqlDataAdapter.Fill opens a
    ''' closed connection and closes it again afterwards, so this works whether or not scConnection
    ''' is open. A pending transaction on scConnection makes SqlClient refuse the command.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow


        ' Nothing is returned for an empty table.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Only the command is disposed; scConnection stays with the caller.
            Using cmdDB As New SqlCommand(strSQL, scConnection)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        ' The whole table is read before the first row is taken.
                        adpDB.Fill(dtbDB)
                        ' Which row is first is not fixed, because there is no ORDER BY.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' First row matching every parameter by equality, read over the caller's connection, which
    ''' Fill opens itself if it is closed.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is returned when no row matches.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One equality term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Trim drops '@' from both ends to form the column name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives no WHERE.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Further matches after the first are dropped.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' First row matching the parameters, with LIKE for strings and "=" otherwise, over the
    ''' caller's connection.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is returned when no row matches.
        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator depends on each value's runtime type.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE with caller-supplied wildcards.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "Wet%" matches "Wet" and "Wet road".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Non-strings use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the first row of the whole table.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Only the first match is kept.
                        If dtbDB.Rows.Count > 0 Then GetDataRowLike = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Reported under GetDataRow, not GetDataRowLike.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, lngConditionID As Long) As DataRow

        ' The row with the given ID, or Nothing, read over the caller's connection, which Fill
        ' opens if it is closed.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The Long key is typed BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Nothing stays the result when the ID is absent.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATATABLE_CON_Functions"

    ''' <summary>
    ''' Whole table over the caller's connection. Fill opens a closed scConnection and closes it
    ''' again, leaving an open one open.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable

        Try

            Dim strSQL As String

            ' No filter and no sort.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Only the command is disposed.
            Using cmdDB As New SqlCommand(strSQL, scConnection)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' Zero rows gives an empty table, not Nothing.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted by the caller's text, over scConnection. strOrderBy comes first in this
    ''' signature.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable

        Try

            Dim strSQL As String

            ' ValidateOrderBy runs before the command is built.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' No transaction is attached, so scConnection must not have one pending.
            Using cmdDB As New SqlCommand(strSQL, scConnection)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted rows fill a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality-filtered rows over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns the whole table.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' The matches go into a new table.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter plus sort, over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters means the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE goes before ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort text is validated, then appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' Parameters serve the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted matches fill a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search for strings and "=" for other types, returned as a DataTable over the caller's
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards come from the caller's value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableLike = New DataTable("eaCondition")
                    ' All matches go into a new table.
                    adpDB.Fill(GetDataTableLike)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' LIKE search plus sort over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "%snow%" finds descriptions that contain "snow".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            ' The sort is validated and then follows WHERE.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' Parameters bind only to the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableLikeSort = New DataTable("eaCondition")
                    ' The sorted matches fill a new table.
                    adpDB.Fill(GetDataTableLikeSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, lngConditionID As Long) As DataTable

        ' One ID's rows as a DataTable over the caller's connection; an absent ID gives an empty
        ' table.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' BigInt is inferred from the Long.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' A new table is filled.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngConditionID As Long) As DataTable

        ' One ID's rows, sorted, over the caller's connection.
        Try

            Dim strSQL As String

            ' The validated ORDER BY follows the key filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The key is typed BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted result goes into a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATASET_CON_Functions"

    ''' <summary>
    ''' Whole table in a DataSet over the caller's connection; Fill opens a closed scConnection and
    ''' closes it again.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet

        Try

            Dim strSQL As String

            ' No filter and no sort.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The table inside the DataSet is named eaCondition.
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted by the caller's text, in a DataSet, over scConnection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet

        Try

            Dim strSQL As String

            ' The sort text is validated before the command exists.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetSort = New DataSet
                    ' The sorted rows fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality-filtered rows in a DataSet, over the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus sort, in a DataSet, over scConnection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE goes before ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort is validated, then appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' Parameters bind to the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetSort = New DataSet
                    ' The sorted matches fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search for strings and "=" otherwise, in a DataSet, over scConnection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' The caller's value carries the wildcards.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetLike = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetDataSetLike, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search plus sort, in a DataSet, over scConnection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "Fog%" matches descriptions starting with "Fog".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE comes before ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort is validated and appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' Parameters bind only to the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetLikeSort = New DataSet
                    ' The sorted matches fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetLikeSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, lngConditionID As Long) As DataSet

        ' One ID's rows in a DataSet, over the caller's connection.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' BigInt is inferred from the Long.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The rows go into Tables("eaCondition").
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, lngConditionID As Long) As DataSet

        ' One ID's rows, sorted, in a DataSet, over scConnection.
        Try

            Dim strSQL As String

            ' The validated sort follows the key filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The key is typed BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetSort = New DataSet
                    ' The result goes into Tables("eaCondition").
                    adpDB.Fill(GetDataSetSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, lngConditionID As Long) As DataSet

        ' Same query as GetDataSet(scConnection, lngConditionID), reported under GetRecord.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The Long key is sent as BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecord = New DataSet
                    ' The table is named eaCondition inside the DataSet.
                    adpDB.Fill(GetRecord, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter in a DataSet over scConnection, with the GetRecord error prefix.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecord = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetRecord, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE variant of GetRecord over scConnection.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards come from the caller's value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecordLike = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetRecordLike, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATAROW_TA_Functions"

    ''' <summary>
    ''' First row of the whole table, read inside the caller's transaction. The read therefore sees
    ''' rows that transaction has inserted or changed but not yet committed.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow


        ' Nothing is returned for an empty table.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' stTransaction must belong to scConnection, or SqlClient rejects the command.
            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' The first row is taken in server order, because there is no ORDER BY.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix; the transaction stays with the caller.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' First equality match, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is returned when no row matches.
        GetDataRow = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives the first row of the whole table.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Only the first match is kept.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' First LIKE or equality match, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow


        ' Nothing is returned when no row matches.
        GetDataRowLike = Nothing

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "Ice%" matches descriptions starting with "Ice".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the first row of the table.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Only the first match is kept.
                        If dtbDB.Rows.Count > 0 Then GetDataRowLike = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' The prefix says GetDataRow.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long) As DataRow

        ' The row with the given ID, or Nothing, read inside the caller's transaction, so
        ' uncommitted changes from that transaction are visible.
        GetDataRow = Nothing

        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' BigInt is inferred from the Long.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    Using dtbDB As New DataTable("eaCondition")

                        adpDB.Fill(dtbDB)
                        ' Nothing remains the result for an absent ID.
                        If dtbDB.Rows.Count > 0 Then GetDataRow = dtbDB.Rows(0)

                    End Using

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataRow prefix.
            Throw New ApplicationException("clseaCondition.GetDataRow: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATATABLE_TA_Functions"

    ''' <summary>
    ''' Whole table inside the caller's transaction, returned as a new DataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable

        Try

            Dim strSQL As String

            ' No filter and no sort.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The command uses the caller's transaction; stTransaction must belong to
            ' scConnection.
            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' Zero rows gives an empty table.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable

        Try

            Dim strSQL As String

            ' The sort text is validated before the command is built.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted rows fill a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality-filtered rows inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns the whole table.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' The matches go into a new table.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter plus sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE goes before ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort is validated and appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Parameters serve the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted matches fill a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search for strings and "=" otherwise, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards come from the caller's value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableLike = New DataTable("eaCondition")
                    ' All matches go into a new table.
                    adpDB.Fill(GetDataTableLike)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' LIKE search plus sort inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "%storm" matches descriptions ending with "storm".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE precedes ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            ' The sort is validated and appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Parameters bind only to the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableLikeSort = New DataTable("eaCondition")
                    ' The sorted matches fill a new table.
                    adpDB.Fill(GetDataTableLikeSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long) As DataTable

        ' One ID's rows inside the caller's transaction; an absent ID gives an empty table.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The key is typed BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTable = New DataTable("eaCondition")
                    ' A new table is filled.
                    adpDB.Fill(GetDataTable)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long) As DataTable

        ' One ID's rows, sorted, inside the caller's transaction.
        Try

            Dim strSQL As String

            ' The validated sort follows the key filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' BigInt is inferred from the Long.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataTableSort = New DataTable("eaCondition")
                    ' The sorted result goes into a new table.
                    adpDB.Fill(GetDataTableSort)

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataTable prefix.
            Throw New ApplicationException("clseaCondition.GetDataTable: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "SELECT_DATASET_TA_Functions"

    ''' <summary>
    ''' Whole table in a DataSet, read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet

        Try

            Dim strSQL As String

            ' No filter and no sort.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The table inside the DataSet is named eaCondition.
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Whole table sorted, in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet

        Try

            Dim strSQL As String

            ' The sort text is validated first.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]" & _
                " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetSort = New DataSet
                    ' The sorted rows fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality-filtered rows in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus sort, in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column name is the parameter name without '@'.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE goes before ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort is validated and appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Parameters serve the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetSort = New DataSet
                    ' The sorted matches fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search for strings and "=" otherwise, in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards come from the caller's value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetLike = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetDataSetLike, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE search plus sort, in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' Terms are built per parameter.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Example: "_ry" matches three-letter descriptions ending in "ry", such as
                    ' "Dry".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters gives the whole table, sorted.
            If columnList.Count > 0 Then

                ' WHERE precedes ORDER BY.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If


            ' The sort is validated and appended.
            strSQL = strSQL & " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Parameters bind only to the WHERE placeholders.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSetLikeSort = New DataSet
                    ' The sorted matches fill Tables("eaCondition").
                    adpDB.Fill(GetDataSetLikeSort, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long) As DataSet

        ' One ID's rows in a DataSet, inside the caller's transaction.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' BigInt is inferred from the Long.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetDataSet = New DataSet
                    ' The rows go into Tables("eaCondition").
                    adpDB.Fill(GetDataSet, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetDataSet prefix.
            Throw New ApplicationException("clseaCondition.GetDataSet: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Select record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long) As DataSet

        ' Same query as GetDataSet(scConnection, stTransaction, lngConditionID), reported under
        ' GetRecord.
        Try

            Dim strSQL As String

            ' The key is the only filter.
            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The key is typed BigInt.
                cmdDB.Parameters.AddWithValue("@ConditionID", lngConditionID)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecord = New DataSet
                    ' The table is named eaCondition inside the DataSet.
                    adpDB.Fill(GetRecord, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Equality filter in a DataSet, inside the caller's transaction, with the GetRecord prefix.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' One term per parameter.
            For Each objParam In aspParams

                ' Names need '@'.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' The column comes from the parameter name.
                columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' Terms are joined with AND.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecord = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetRecord, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' LIKE variant of GetRecord inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        Try

            Dim strSQL As String
            Dim objParam As SqlParameter
            Dim columnList As New List(Of String)

            strSQL = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive] FROM [eaCondition]"

            ' The operator is chosen per value type.
            For Each objParam In aspParams

                ' The '@' check runs first.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                End If

                ' Strings use LIKE.
                If TypeOf (objParam.Value) Is String Then

                    ' Wildcards come from the caller's value.
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] LIKE " & objParam.ParameterName)

                Else

                    ' Other types use "=".
                    columnList.Add("[" & objParam.ParameterName.Trim("@"c) & "] = " & objParam.ParameterName)

                End If

            Next

            ' No parameters returns every row.
            If columnList.Count > 0 Then

                ' AND across all terms.
                strSQL = strSQL & " WHERE " & Join(columnList.ToArray, " AND ")

            End If

            Using cmdDB As New SqlCommand(strSQL, scConnection, stTransaction)

                ' The parameter objects bind to this command.
                cmdDB.Parameters.AddRange(aspParams)

                Using adpDB As New SqlDataAdapter(cmdDB)

                    GetRecordLike = New DataSet
                    ' The matches go into Tables("eaCondition").
                    adpDB.Fill(GetRecordLike, "eaCondition")

                End Using

            End Using


        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' GetRecord prefix.
            Throw New ApplicationException("clseaCondition.GetRecord: Error retrieving data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "DELETE_Functions"

    ''' <summary>
    ''' Delete record from table "eaCondition" by lngConditionID. Uses ApplicationVariables.gConnectionString to connect to the database.
    ''' </summary>
    Friend Shared Sub Delete(lngConditionID As Long)

        ' Deletes the row with the given ConditionID on a private connection, which commits on its
        ' own.
        Try

            Dim strSQL As String

            ' An ID that matches no row deletes nothing, and because the row count is not checked,
            ' no error is raised.
            strSQL = "DELETE FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cnnEC As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened from ApplicationVariables.gConnectionString for this
                ' call only.
                cnnEC.Open()
                Using cmdEC As New SqlCommand(strSQL, cnnEC)

                    ' AddWithValue types the Long as BigInt.
                    cmdEC.Parameters.AddWithValue("@ConditionID", lngConditionID)
                    ' If another table references this row, the server's constraint error surfaces
                    ' below as ApplicationException.
                    cmdEC.ExecuteNonQuery()

                End Using
                ' End Using closes the connection on failure.
                cnnEC.Close()
            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' Wrapped with the Delete prefix.
            Throw New ApplicationException("clseaCondition.Delete: Error deleting data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete record from table "eaCondition" by lngConditionID. Uses the supplied database connection scConnection.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, lngConditionID As Long)

        ' Deletes by ID on the caller's connection, which must already be open because
        ' ExecuteNonQuery does not open it, and which must have no pending transaction.
        Try

            Dim strSQL As String

            ' Zero matching rows is not treated as an error.
            strSQL = "DELETE FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdeaCondition As New SqlCommand(strSQL, scConnection)

                ' The key is typed BigInt from the Long.
                cmdeaCondition.Parameters.AddWithValue("@ConditionID", lngConditionID)
                ' The row count is discarded.
                cmdeaCondition.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Delete prefix.
            Throw New ApplicationException("clseaCondition.Delete: Error deleting data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

    ''' <summary>
    ''' Delete record from table "eaCondition" by lngConditionID. Uses the supplied connection scConnection and transaction stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, lngConditionID As Long)

        ' Deletes by ID inside the caller's transaction; the row is gone for others only after the
        ' caller commits.
        Try

            Dim strSQL As String

            ' An absent ID deletes nothing and raises no error.
            strSQL = "DELETE FROM [eaCondition] WHERE [ConditionID] = @ConditionID"

            Using cmdeaCondition As New SqlCommand(strSQL, scConnection, stTransaction)

                ' BigInt is inferred from the Long.
                cmdeaCondition.Parameters.AddWithValue("@ConditionID", lngConditionID)
                ' Nothing here commits; the caller's transaction decides the outcome.
                cmdeaCondition.ExecuteNonQuery()

            End Using

        Catch Ex As System.Threading.ThreadAbortException

            ' Not wrapped.
            Throw

        Catch Ex As Exception

            ' The caller keeps stTransaction and decides whether to roll back.
            Throw New ApplicationException("clseaCondition.Delete: Error deleting data from table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Sub

#End Region

#Region "LOOKUP_Functions"

    ''' <summary>
    ''' Filters a DataTable that is already in memory with DataTable.Select, without touching the
    ''' database. Each parameter becomes "Column = value" in DataColumn expression syntax, the terms
    ''' are joined with AND, and the first matching row comes back, or Nothing when none match.
    ''' Column names are the parameter names without their first character.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataRow

        ' Holds one filter-expression term per parameter.
        Dim strFilterSQL As List(Of String) = New List(Of String)()

        Try

            ' Values are written into the expression text according to their runtime type.
            For Each objParam As SqlParameter In aspParams

                ' A missing '@' is refused, because Substring(1) below would otherwise cut off the
                ' first letter of the column name.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                ElseIf TypeOf (objParam.Value) Is String Then

                    ' Single quotes are doubled, so Don't is written as 'Don''t'. The comparison
                    ' is exact with no wildcards, and whether case matters follows
                    ' dtTable.CaseSensitive.
                    strFilterSQL.Add(objParam.ParameterName.Substring(1) & " = '" & CStr(objParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf (objParam.Value) Is Boolean Then

                    ' CStr(True) gives "True", so the term reads ConditionIsActive = 'True', which
                    ' the expression engine converts to the Boolean column type.
                    strFilterSQL.Add(objParam.ParameterName.Substring(1) & " = '" & CStr(CBool(objParam.Value)) & "'")

                ElseIf TypeOf (objParam.Value) Is DateTime Then

                    ' The value is written between # marks, which the expression parser reads as a
                    ' date literal. The invariant general format puts the month before the day,
                    ' whatever the current culture.
                    strFilterSQL.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, objParam.ParameterName.Substring(1) & " = #{0}#", objParam.Value))

                ElseIf IsNumeric(objParam.Value) Then

                    ' Invariant number format writes 2.5 as "2.5" even where the culture uses a
                    ' comma. IsNumeric would also accept numeric strings, but the String branch
                    ' above has already taken those.
                    strFilterSQL.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, objParam.ParameterName.Substring(1) & " = {0}", objParam.Value))

                Else

                    ' Other types, such as DBNull, are refused with their type name. A Nothing
                    ' value fails at GetType and reaches the outer Catch as a
                    ' NullReferenceException.
                    Throw New ApplicationException("Cannot select by data type '" & objParam.Value.GetType().ToString() & "' on field [" & objParam.ParameterName.Substring(1) & "]")

                End If

            Next

            ' With no parameters the filter is "", and Select with an empty filter returns all
            ' rows, so the first row of dtTable comes back.
            Dim drArr As DataRow() = dtTable.[Select](String.Join(" AND ", strFilterSQL.ToArray()))

            If drArr Is Nothing OrElse drArr.Length = 0 Then

                ' No match returns Nothing.
                Return Nothing

            End If

            ' Only the first selected row is returned.
            Return drArr(0)

        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Wrapped with the LookupDataRowFromTable prefix.
            Throw New ApplicationException("clseaCondition.LookupDataRowFromTable: Error filtering data in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Same in-memory filter as LookupDataRowFromTable, but every matching row is copied into a new
    ''' table.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataTable

        ' Holds the filter terms, built the same way as in LookupDataRowFromTable.
        Dim strFilterSQL As List(Of String) = New List(Of String)()

        Try

            ' Clone copies the columns and constraints of dtTable but no rows, so the result has
            ' the same shape even when nothing matches.
            Dim dtResult As DataTable = dtTable.Clone()

            ' Values are formatted by runtime type, as in the row version.
            For Each objParam As SqlParameter In aspParams

                ' Names must start with '@', which Substring(1) removes.
                If objParam.ParameterName.StartsWith("@") = False Then

                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)

                ElseIf TypeOf (objParam.Value) Is String Then

                    ' Single quotes are doubled; the match is exact, with no wildcards.
                    strFilterSQL.Add(objParam.ParameterName.Substring(1) & " = '" & CStr(objParam.Value).Replace("'", "''") & "'")

                ElseIf TypeOf (objParam.Value) Is Boolean Then

                    ' A Boolean is written as 'True' or 'False'.
                    strFilterSQL.Add(objParam.ParameterName.Substring(1) & " = '" & CStr(CBool(objParam.Value)) & "'")

                ElseIf TypeOf (objParam.Value) Is DateTime Then

                    ' A date is written in invariant format between # marks.
                    strFilterSQL.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, objParam.ParameterName.Substring(1) & " = #{0}#", objParam.Value))

                ElseIf IsNumeric(objParam.Value) Then

                    ' Numbers are written in invariant format, with '.' as the decimal separator.
                    strFilterSQL.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, objParam.ParameterName.Substring(1) & " = {0}", objParam.Value))

                Else

                    ' Unsupported types, including DBNull, throw here; a Nothing value fails at
                    ' GetType.
                    Throw New ApplicationException("Cannot select by data type '" & objParam.Value.GetType().ToString() & "' on field [" & objParam.ParameterName.Substring(1) & "]")

                End If

            Next

            ' An empty filter selects every row of dtTable.
            Dim drArr As DataRow() = dtTable.[Select](String.Join(" AND ", strFilterSQL.ToArray()))

            If Not (drArr Is Nothing) Then

                For Each drSelectedRow As DataRow In drArr

                    ' ImportRow copies the values and the row state into dtResult and leaves
                    ' dtTable unchanged.
                    dtResult.ImportRow(drSelectedRow)

                Next

            End If

            ' An empty clone is returned when nothing matches.
            Return dtResult

        Catch Ex As System.Threading.ThreadAbortException

            ' Passed on.
            Throw

        Catch Ex As Exception

            ' Wrapped with the LookupDataTableFromTable prefix.
            Throw New ApplicationException("clseaCondition.LookupDataTableFromTable: Error filtering data in table ""eaCondition"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "GETID_SELECT_Functions"

    ''' <summary>
    ''' Returns the ConditionID for a description, inserting an active row when none matches. cnn
    ''' must be open, because ExecuteReader does not open it and the Insert below uses it too. There
    ''' is no Try here, so errors from the lookup reach the caller unwrapped, while Insert errors
    ''' arrive as ApplicationException.
    ''' </summary>
    Friend Overloads Shared Function GetID(cnn As SqlConnection, strConditionDescription As String) As Long

        Dim sql As String
        ' 0 marks "not found", so an existing row whose ConditionID is 0 would be treated as
        ' missing and a new row inserted.
        Dim lngConditionID As Long = 0

        ' The description must match exactly; whether case matters follows the column's collation.
        sql = "SELECT ConditionID FROM eaCondition WHERE (ConditionDescription = @ConditionDescription)"

        ' The command has no transaction, so a pending transaction on cnn makes SqlClient refuse
        ' to execute it.
        Dim cmd As SqlCommand = New SqlCommand(sql, cnn)

        ' AddWithValue sends the string as NVarChar.
        cmd.Parameters.AddWithValue("@ConditionDescription", strConditionDescription)

        Using dr As SqlDataReader = cmd.ExecuteReader()

            ' If several rows share the description, each read overwrites the last, so the last
            ' row read wins, and with no ORDER BY which one that is is not fixed.
            While (dr.Read())

                lngConditionID = CLng(dr(0))

            End While

            ' The reader must be closed before Insert runs on the same connection, because without
            ' MARS a connection allows only one open reader.
            dr.Close()

        End Using

        ' The description was not found, so it is added.
        If lngConditionID = 0 Then

            ' Calls the Insert overload that takes a connection; the new row is marked active
            ' (True), and the ID from @@Identity is returned.
            lngConditionID = Insert(cnn, strConditionDescription, True)

        End If

        ' Either the found ID or the newly generated one.
        Return lngConditionID

    End Function

    ''' <summary>
    ''' Same find-or-insert as the connection overload, but on a private connection from
    ''' ApplicationVariables.gConnectionString, so the insert commits on its own.
    ''' </summary>
    Friend Overloads Shared Function GetID(strConditionDescription As String) As Long

        Dim sql As String
        ' -1 marks "not found" here, so a row whose ConditionID is 0 is found normally, unlike in
        ' the connection overload.
        Dim lngConditionID As Long = -1

        ' Exact match on the description.
        sql = "SELECT ConditionID FROM eaCondition WHERE (ConditionDescription = @ConditionDescription)"

        Using cn As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

            ' The connection is opened here because ExecuteReader needs an open connection.
            cn.Open()
            ' The command has no transaction, which is correct for this private connection.
            Dim cmd As SqlCommand = New SqlCommand(sql, cn)

            cmd.Parameters.AddWithValue("@ConditionDescription", strConditionDescription)

            ' The reader is scoped so that it is closed before the Insert below.
            Using dr As SqlDataReader = cmd.ExecuteReader()

                While (dr.Read())

                    ' With duplicate descriptions, the last row read wins.
                    lngConditionID = CLng(dr(0))

                End While

                ' Closing the reader frees the connection for the Insert command.
                dr.Close()

            End Using

            ' Still -1 means no row had this description.
            If lngConditionID = -1 Then

                ' The new row is inserted as active on the same connection, and its generated ID
                ' is returned.
                lngConditionID = Insert(cn, strConditionDescription, True)

            End If

            ' End Using also closes the connection if the Insert throws.
            cn.Close()

        End Using

        ' The found ID or the new one.
        Return lngConditionID

    End Function

#End Region

End Class
