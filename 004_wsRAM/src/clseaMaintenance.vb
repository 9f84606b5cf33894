' Reads and writes rows of the eaMaintenance table through ADO.NET, and filters DataTables already
' in memory. Each database member builds its SQL from a fixed nine-column list, binds any values
' as SqlParameters, runs it with ExecuteNonQuery, ExecuteScalar, ExecuteReader or
' SqlDataAdapter.Fill, and returns nothing, a key, a DataRow, a DataTable or a DataSet. Only
' private-connection members read gConnectionString. The rest use the caller's connection and
' transaction and never commit or roll back. Filters and partial updates take column names from
' parameter names, and Sort variants pass ORDER BY text through CheckOrderBy. Most members rethrow
' errors other than thread aborts inside a wrapping ApplicationException.
Imports System.Data.SqlClient

''' <summary>
''' Data access for the eaMaintenance table. Every member is Shared and builds its own SQL text.
''' Most operations come in three forms. Without a connection, the method opens and closes its own
''' from gConnectionString. With scConnection, it uses the caller's connection, which stays open and
''' stays owned by the caller. With scConnection plus stTransaction, it runs inside the caller's
''' transaction. Readers differ only in return shape: DataRow, DataTable or DataSet. "Like" variants
''' compare string values with LIKE, and "Sort" variants append an ORDER BY that first passes
''' CheckOrderBy.
''' </summary>
Friend NotInheritable Class clseaMaintenance

    ''' <summary>
    ''' Screens caller-supplied ORDER BY text before it is joined into SQL, because an ORDER BY list
    ''' cannot be sent as a parameter. Blank input becomes a constant sort expression. Text that
    ''' matches the pattern is returned unchanged, and anything else raises an ApplicationException.
    ''' Every Sort variant calls this inside its own Try, so that exception reaches the caller
    ''' wrapped a second time, inside the Sort variant's own ApplicationException.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' Nothing and blank text come back as a constant sort, so the statement does not end in a
        ' bare "ORDER BY " and the rows come back in no particular order.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        ' The pattern accepts a comma-separated list of column references. Each one is a plain
        ' word or a bracketed name of word characters and spaces. It may come in dotted parts,
        ' such as [eaMaintenance].[MaintenanceID], and may be followed by ASC or DESC in any
        ' letter case. For example, "MaintenanceStartDate desc, [MaintenanceID]" passes, while
        ' "MaintenanceID - 1" and "LEN(MaintenanceInstructions)" are rejected because '-' and '('
        ' fall outside the pattern. Whether the named columns exist is not checked here; the
        ' server decides that.
        If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' The rejected text is repeated in the message, so it is still visible after the outer
            ' wrapping. A call to GetDataTableSort with "MaintenanceID - 1" ends as
            ' "clseaMaintenance.GetDataTable: Error retrieving data from table "eaMaintenance":
            ' Invalid ORDER BY clause: MaintenanceID - 1".
            Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The text is not trimmed, quoted or bracketed here, so column names must already be
        ' written in valid T-SQL form.
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Inserts one row on a private connection and returns the key the database generated for it.
    ''' Each call opens and closes its own connection, so it never joins a caller's transaction. Two
    ''' separate calls are therefore not atomic together.
    ''' </summary>
    Friend Shared Function Insert(ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean) As Long

        ' No transaction spans the insert and the identity read below. If the insert succeeds and
        ' reading the key then throws, the row is already committed in autocommit mode. The caller
        ' still receives an exception instead of the key, and the exception alone does not show
        ' that the row exists.
        Try
            Dim strSQL As String

            ' MaintenanceID is left out of the column list, so the database supplies the key.
            strSQL = "INSERT INTO [eaMaintenance] ([MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                   & "VALUES (@MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive)"
            ' The connection is built from gConnectionString on every call, so each call gets a
            ' session of its own. The key read below therefore cannot pick up an identity
            ' generated by another caller's insert.
            Using SQLConnection As New SqlConnection(gConnectionString)
                ' Neither ExecuteNonQuery nor ExecuteScalar opens a connection by itself, so Open
                ' must come first. Calling either one on a closed connection raises
                ' InvalidOperationException, which would reach the caller wrapped.
                SQLConnection.Open()
                ' Each SqlCommand is disposed at its own End Using. The connection outlives both
                ' commands because the identity read still needs the same session.
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' NVarChar with no size takes its length from the value. A Nothing string
                    ' leaves the parameter without a value, and SQL Server then rejects the
                    ' statement for a parameter that was not supplied.
                    SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                    ' None of the eight values is pasted into the SQL text. Each travels as a
                    ' typed parameter, so an apostrophe or bracket inside the instructions text is
                    ' stored unchanged and needs no escaping.
                    SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                    ' SQL Server datetime has a lower bound far above Date.MinValue. An unset Date
                    ' raises an overflow when the command runs, and it never reaches the table.
                    ' Stored times round to steps of 1/300 second, so a value ending in .001
                    ' seconds comes back as .000, and .002 as .003.
                    SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                    ' Int matches the Integer argument, while the other two id values are sent as
                    ' BigInt. No argument of this method can produce a SQL NULL. The numeric, date
                    ' and Boolean arguments are value types that always carry a value, and a
                    ' Nothing string raises the missing-parameter error instead of writing NULL.
                    SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                    ' Nothing compares the two warranty dates with each other or with the start
                    ' date, so a WarrantyEnds earlier than WarrantyBegins is stored exactly as
                    ' given.
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                    ' An empty string is a value, not Nothing. "" is therefore stored as an empty
                    ' NVarChar, while Nothing makes the whole insert fail.
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                    ' The Boolean is stored as bit: True becomes 1 and False becomes 0.
                    SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                    ' The row count that ExecuteNonQuery returns is ignored. A rejected insert,
                    ' for example one that breaks a constraint or exceeds a column length, shows
                    ' up only as a SqlException, which the handler below wraps.
                    SQLCommand.ExecuteNonQuery()
                End Using
                ' @@Identity is kept per session. It must therefore run after the insert, on the
                ' same connection, while that connection is still open. Run on any other
                ' connection, it would not report this insert's key.
                Using SqlCommand As New SqlClient.SqlCommand("SELECT @@Identity", SQLConnection)
                    ' @@Identity arrives as a numeric value, which SqlClient returns as a Decimal.
                    ' CLng turns it into the Long key; for example, 1042D becomes 1042L.
                    Insert = CLng(SqlCommand.ExecuteScalar)
                End Using
                ' End Using also closes the connection. A failure before this line therefore still
                ' releases it.
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as it is, so it is not reported as a data error. Every
            ' other exception is wrapped in an ApplicationException that names the method and
            ' table and keeps the original as InnerException.
            Throw
        Catch ex As Exception
            ' ex.Message is copied into the new message, so the cause still shows where only the
            ' outer message is displayed.
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row with a MaintenanceID chosen by the caller, on a private connection. No key
    ''' is read back, so nothing is returned.
    ''' </summary>
    Friend Shared Sub Insert(ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        ' This overload differs from the key-returning one only by its leading Long argument. A
        ' call with nine arguments, the first being a key, resolves here, and a call with eight
        ' resolves to the form that returns a generated key.
        Try
            Dim strSQL As String

            ' SET IDENTITY_INSERT ON lets this batch write an explicit value into the identity
            ' column MaintenanceID, and the closing OFF restores the normal setting. SQL Server
            ' allows the setting ON for only one table per session at a time. An explicit key
            ' above the current identity value moves the seed forward: with an increment of 1 and
            ' keys up to 100 generated so far, inserting 500 here makes the next generated key
            ' 501.
            strSQL = "SET IDENTITY_INSERT [eaMaintenance] ON; INSERT INTO [eaMaintenance] ([MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                & "VALUES (@MaintenanceID, @MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive); SET IDENTITY_INSERT [eaMaintenance] OFF"
            ' SET IDENTITY_INSERT is a session setting, so turning it on here touches only this
            ' private connection's session and no other caller's.
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                ' All three statements travel as one command text. They run as one batch on the
                ' session the identity setting applies to, and the key parameter is visible to the
                ' INSERT between the two SET statements.
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The caller's key is sent as BigInt to match the Long argument.
                    SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                    SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                    SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                    SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                    SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                    SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                    ' If MaintenanceID carries a primary key or unique index, the server refuses a
                    ' key that is already in use. The SqlException comes back wrapped, and its
                    ' error number stays available through InnerException.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Throw without an operand rethrows the same exception object with its original stack
            ' trace. This Catch must stay ahead of Catch ex As Exception, because VB tests Catch
            ' clauses in order and the general clause would otherwise wrap the abort too.
            Throw
        Catch ex As Exception
            ' The message does not say whether the key was generated or supplied, so it reads the
            ' same as the generated-key overloads. The server's own reason is kept in
            ' InnerException.
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts on the caller's connection and returns the generated key. scConnection must already
    ''' be open, because ExecuteNonQuery does not open it. It is left open afterwards. No
    ''' transaction is attached, so this overload cannot be used while scConnection has a
    ''' transaction pending.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean) As Long

        ' The caller's connection is used as it stands. Nothing here opens, closes or disposes
        ' scConnection, so several calls in a row can share one open connection and one session.
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaMaintenance] ([MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                   & "VALUES (@MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive)"
            ' Building the command from the connection alone attaches no transaction. In
            ' autocommit mode the row is committed as soon as the statement completes.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                ' If this statement throws, the identity read below never runs and no key is
                ' assigned. scConnection stays open for the caller to reuse or close.
                SQLCommand.ExecuteNonQuery()
            End Using
            ' Sharing scConnection with the insert above is what lets @@Identity see the key just
            ' generated.
            Using SqlCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' ExecuteScalar gives DBNull.Value when the session has generated no identity
                ' value. CLng cannot convert DBNull, so that case reaches the caller as a wrapped
                ' InvalidCastException instead of a key. If an insert trigger itself inserts into
                ' another table with an identity column, @@Identity reports that later value,
                ' because it covers every scope in the session.
                Insert = CLng(SqlCommand.ExecuteScalar)
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen MaintenanceID on the caller's open connection, outside any
    ''' transaction. The connection is left open, and no key is read back.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        ' The parameters are bound exactly as in the generated-key form, plus the explicit key.
        ' Nothing is read back, because the caller already holds that key.
        Try
            Dim strSQL As String

            ' This text has no SET IDENTITY_INSERT around it. MaintenanceID takes its values from
            ' an identity, so the server accepts an explicit value here only if the session behind
            ' scConnection already has IDENTITY_INSERT ON for eaMaintenance, for example because
            ' the caller ran that SET on the same connection. Otherwise the server raises an
            ' error, and it reaches the caller wrapped.
            strSQL = "INSERT INTO [eaMaintenance] ([MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                & "VALUES (@MaintenanceID, @MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive)"
            ' Without a transaction, the row is committed as soon as the statement completes. A
            ' later failure in the caller's own code does not undo it.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts inside the caller's transaction and returns the generated key. stTransaction must
    ''' belong to scConnection. Until the caller commits, the row is visible only inside that
    ''' transaction. The key value is not handed out again after a rollback.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean) As Long

        ' This form and the private-connection form differ only in where the commands run. The SQL
        ' text and the parameter binding are the same, so a change to the column list has to be
        ' made in each copy.
        Try
            Dim strSQL As String

            strSQL = "INSERT INTO [eaMaintenance] ([MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                   & "VALUES (@MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive)"
            ' The insert and the identity read both carry stTransaction, so they run in the same
            ' session and the same transaction.
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                ' A key returned from here is final only once the caller commits. After a
                ' rollback, GetDataRow or GetID with that key finds no row.
                SQLCommand.ExecuteNonQuery()
            End Using
            ' This also carries stTransaction. While a transaction is pending on a connection,
            ' SqlClient refuses any command on it that does not carry that transaction.
            Using SqlCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' This method never commits or rolls back. After an exception the transaction
                ' still belongs to the caller, who has to end it one way or the other.
                Insert = CLng(SqlCommand.ExecuteScalar)
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts with a caller-chosen MaintenanceID inside the caller's transaction. The row exists
    ''' for other sessions only after the caller commits.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        ' Nothing is returned, because the caller already holds the key. Inside the same
        ' transaction the row can be read back at once with the GetDataRow overload that takes
        ' scConnection, stTransaction and the key.
        Try
            Dim strSQL As String

            ' As with the explicit-key form on a bare connection, the session behind scConnection
            ' must already have IDENTITY_INSERT ON for eaMaintenance. The caller can run that SET
            ' on the same connection and transaction before this call.
            strSQL = "INSERT INTO [eaMaintenance] ([MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive]) " _
                & "VALUES (@MaintenanceID, @MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive)"
            ' If stTransaction belongs to a different connection, or has already been committed or
            ' rolled back, SqlClient raises InvalidOperationException before the statement is
            ' sent, and it reaches the caller wrapped.
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                ' After a rollback the row is gone, and the same explicit key can be inserted
                ' again later.
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Insert: Error inserting record to table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all eight data columns of the row with this key on a private connection. Every
    ''' value must be supplied, even unchanged ones, because each one is written. A key with no row
    ''' updates nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        ' The current row is not read first. The row ends with exactly these values, whatever
        ' another session wrote there since the caller last read it.
        Try
            Dim strSQL As String

            ' Every data column is in SET, so an argument left at 0, False or an empty string
            ' overwrites the stored value instead of keeping it. MaintenanceID appears only in
            ' WHERE, so the key itself never changes.
            strSQL = "UPDATE [eaMaintenance] SET [MaintenanceInstructions] = @MaintenanceInstructions, [MaintenanceOccursID] = @MaintenanceOccursID, [MaintenanceStartDate] = @MaintenanceStartDate, [MaintenanceAssignedToID] = @MaintenanceAssignedToID, [MaintenanceWarrantyEnds] = @MaintenanceWarrantyEnds, [MaintenanceWarrantyBegins] = @MaintenanceWarrantyBegins, [MaintenanceWarrantyProvider] = @MaintenanceWarrantyProvider, [MaintenanceIsActive] = @MaintenanceIsActive WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' Parameter order does not matter, because SqlClient matches parameters by
                    ' name.
                    SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                    SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                    SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                    SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                    SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                    SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                    SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                    ' ExecuteNonQuery returns 0 when no row has this key, and that count is
                    ' discarded. A caller that needs to know whether the row existed can check
                    ' first with GetID, which returns 0 for a missing key.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal lngMaintenanceID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        ' liFields holds one "[column] = @name" fragment per parameter. The fragments keep the
        ' order in which the caller passed the parameters, and they appear in SET in that order.
        Dim liFields As New List(Of String)

        Try
            ' A ParamArray called with no arguments receives an empty array, not Nothing, so the
            ' loop simply does not run. If a caller passes Nothing explicitly, For Each throws,
            ' and that error comes back wrapped.
            For Each sp As SqlParameter In aspParams
                ' The '@' check matters because without it the clause would read "[X] = X". That
                ' assigns the column to itself instead of to the parameter's value, and raises no
                ' error.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' TrimStart removes only leading '@' characters. The rest of the name is bracketed
                ' but otherwise pasted into the SQL, so parameter names must be fixed column names
                ' chosen by the calling code.
                liFields.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            ' With no parameters the SET list is empty, the server rejects the statement, and the
            ' caller sees the wrapped ApplicationException. At least one column is required.
            strSQL = "UPDATE [eaMaintenance] SET " & String.Join(", ", liFields.ToArray) & " WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The key is bound as BigInt under the fixed name the WHERE clause uses.
                    ' aspParams therefore carries only the data columns to change.
                    SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                    ' AddRange attaches the caller's SqlParameter objects themselves, not copies.
                    ' A SqlParameter already held by another command's collection is refused, so
                    ' build new parameters for every call.
                    SQLCommand.Parameters.AddRange(aspParams)
                    ' A parameter created without an explicit SqlDbType takes its type from its
                    ' Value. For example, New SqlParameter("@MaintenanceStartDate", someDate) is
                    ' sent as DateTime, and a String is sent as NVarChar with its length taken
                    ' from the value.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' This Catch also wraps the ApplicationException from the name check above, so that
            ' message ends up nested. The outer text names Update, and the inner text reports the
            ' missing '@'.
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full update of one row on the caller's open connection, outside any transaction. The
    ''' connection is left open.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        ' The command uses scConnection as the caller left it. A closed connection makes
        ' ExecuteNonQuery raise InvalidOperationException, and so does a scConnection of Nothing.
        ' Either reaches the caller wrapped.
        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaMaintenance] SET [MaintenanceInstructions] = @MaintenanceInstructions, [MaintenanceOccursID] = @MaintenanceOccursID, [MaintenanceStartDate] = @MaintenanceStartDate, [MaintenanceAssignedToID] = @MaintenanceAssignedToID, [MaintenanceWarrantyEnds] = @MaintenanceWarrantyEnds, [MaintenanceWarrantyBegins] = @MaintenanceWarrantyBegins, [MaintenanceWarrantyProvider] = @MaintenanceWarrantyProvider, [MaintenanceIsActive] = @MaintenanceIsActive WHERE [MaintenanceID] = @MaintenanceID"
            ' No transaction is attached here, so a pending transaction on scConnection makes
            ' SqlClient refuse this command.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                ' In autocommit mode this update commits on its own. To make it atomic with other
                ' changes, the caller uses the overload that takes stTransaction.
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update on the caller's open connection. Each parameter name minus '@' must be a
    ''' column, as in the private-connection version. The connection is left open.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim liFields As New List(Of String)

        ' Names are checked before the command is created, so a name without '@' fails before
        ' anything is sent on scConnection.
        Try
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' TrimStart keeps any trailing '@'. The name goes into the SQL as it stands, apart
                ' from the brackets.
                liFields.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            ' An empty parameter list leaves SET empty, and the server rejects the statement.
            strSQL = "UPDATE [eaMaintenance] SET " & String.Join(", ", liFields.ToArray) & " WHERE [MaintenanceID] = @MaintenanceID"
            ' Only parameter names enter the SQL text. Every value travels as a parameter, so a
            ' value containing brackets or quotes changes nothing in the statement.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                ' The caller's SqlParameter objects are attached to this command. Build new ones
                ' for each call.
                SQLCommand.Parameters.AddRange(aspParams)
                ' A parameter whose Value is Nothing counts as not supplied, unlike DBNull.Value.
                ' The server then refuses the statement instead of writing NULL, and the refusal
                ' comes back wrapped.
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full update of one row inside the caller's transaction. The change is visible to other
    ''' sessions only after the caller commits.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long, ByVal strMaintenanceInstructions As String, ByVal lngMaintenanceOccursID As Long, ByVal dtMaintenanceStartDate As Date, ByVal intMaintenanceAssignedToID As Integer, ByVal dtMaintenanceWarrantyEnds As Date, ByVal dtMaintenanceWarrantyBegins As Date, ByVal strMaintenanceWarrantyProvider As String, ByVal blnMaintenanceIsActive As Boolean)

        Try
            Dim strSQL As String

            strSQL = "UPDATE [eaMaintenance] SET [MaintenanceInstructions] = @MaintenanceInstructions, [MaintenanceOccursID] = @MaintenanceOccursID, [MaintenanceStartDate] = @MaintenanceStartDate, [MaintenanceAssignedToID] = @MaintenanceAssignedToID, [MaintenanceWarrantyEnds] = @MaintenanceWarrantyEnds, [MaintenanceWarrantyBegins] = @MaintenanceWarrantyBegins, [MaintenanceWarrantyProvider] = @MaintenanceWarrantyProvider, [MaintenanceIsActive] = @MaintenanceIsActive WHERE [MaintenanceID] = @MaintenanceID"
            ' With stTransaction attached, the new values stay under the transaction's locks until
            ' the caller commits or rolls back. Other sessions that read or change the row may
            ' wait until then, depending on their isolation level.
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                SQLCommand.Parameters.Add("@MaintenanceInstructions", SqlDbType.NVarChar).Value = strMaintenanceInstructions
                SQLCommand.Parameters.Add("@MaintenanceOccursID", SqlDbType.BigInt).Value = lngMaintenanceOccursID
                SQLCommand.Parameters.Add("@MaintenanceStartDate", SqlDbType.DateTime).Value = dtMaintenanceStartDate
                SQLCommand.Parameters.Add("@MaintenanceAssignedToID", SqlDbType.Int).Value = intMaintenanceAssignedToID
                SQLCommand.Parameters.Add("@MaintenanceWarrantyEnds", SqlDbType.DateTime).Value = dtMaintenanceWarrantyEnds
                SQLCommand.Parameters.Add("@MaintenanceWarrantyBegins", SqlDbType.DateTime).Value = dtMaintenanceWarrantyBegins
                SQLCommand.Parameters.Add("@MaintenanceWarrantyProvider", SqlDbType.NVarChar).Value = strMaintenanceWarrantyProvider
                SQLCommand.Parameters.Add("@MaintenanceIsActive", SqlDbType.Bit).Value = blnMaintenanceIsActive
                ' A rollback by the caller restores all eight columns, since every one of them is
                ' written here.
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction. Only the named columns change. stTransaction
    ''' must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long, ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim liFields As New List(Of String)

        Try
            ' The loop stops at the first bad name. With parameters named @MaintenanceIsActive and
            ' MaintenanceStartDate, the second raises the error and no statement is sent, so the
            ' transaction is left untouched.
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.TrimStart("@"c) & "] = " & sp.ParameterName)
            Next
            ' The SET list follows parameter order, and at least one parameter is required for
            ' valid SQL.
            strSQL = "UPDATE [eaMaintenance] SET " & String.Join(", ", liFields.ToArray) & " WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                ' The caller's parameters are attached after the key parameter. Names must not
                ' repeat within one command.
                SQLCommand.Parameters.AddRange(aspParams)
                ' Only the named columns change, so a rollback restores just those. For example, a
                ' call with @MaintenanceAssignedToID = 12 followed by a rollback leaves the
                ' earlier assignee in place.
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Update: Error updating record in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. There is no
    ''' ORDER BY, so which row comes first is up to the server.
    ''' </summary>
    Friend Shared Function GetDataRow() As System.Data.DataRow

        ' This makes the empty result explicit: Nothing is returned unless a row is found.
        GetDataRow = Nothing
        Try
            Dim strSQL As String

            ' The nine columns are named explicitly rather than selected with *. The returned row
            ' therefore has these columns in this order, whatever other columns the table may
            ' have.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        ' Every row is read into memory even though only the first is returned.
                        Using dt As New DataTable("eaMaintenance")
                            ' Fill reads through a data reader that it opens and closes itself on
                            ' the already open connection. Its row-count result is not used; the
                            ' check below looks at dt.Rows instead.
                            SqlAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                ' The returned row is still a member of dt, so row.Table reaches
                                ' every row that Fill loaded, not just this one. Editing the row
                                ' changes only memory until its values are passed to an Update
                                ' overload.
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            ' A Value of DBNull.Value becomes "= NULL", which matches no row under SQL Server's
            ' default ANSI_NULLS setting.
            For Each sp As SqlParameter In aspParams
                ' The name check runs before any connection is opened, so a bad name costs no
                ' round trip to the server.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Trim removes '@' from both ends of the name, where Update uses TrimStart.
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, and the first row of the whole table is
            ' returned.
            If liFields.Count > 0 Then
                ' VB's Join gives the same text as String.Join here. Because the conditions are
                ' joined with AND, every one must hold, so each added parameter can only narrow
                ' the match.
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' The caller's SqlParameter objects join this command's collection. Each one
                    ' must not already belong to another command.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dt As New DataTable("eaMaintenance")
                            SqlAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' The choice depends on the runtime type of Value, not on SqlDbType. A Value of
                ' Nothing or DBNull.Value is not a String, so it gets "=". A literal '%' or '_'
                ' inside the value acts as a wildcard unless the caller escapes it, for example as
                ' "[_]".
                If TypeOf sp.Value Is String Then
                    ' The parameter's value is the pattern itself, sent as data. Wildcards in it
                    ' work, while the rest of the SQL text stays fixed.
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Numbers, dates and Booleans take this branch and need an exact match. A Date
                    ' is sent as DateTime and rounded to 1/300 second in the same way as stored
                    ' values, so a value read back from the table compares equal to itself.
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dt As New DataTable("eaMaintenance")
                            SqlAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRowLike = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the row with this key, or returns Nothing when there is none. AddWithValue infers
    ''' BigInt from the Long argument.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngMaintenanceID As Long) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String

            ' This returns the same row as the parameter-list GetDataRow given a single
            ' @MaintenanceID parameter, but its SQL text is fixed.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' GetID returns 0 for a missing key, so its result can be passed straight
                    ' here. A 0 then yields Nothing, unless a row really has key 0.
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        Using dt As New DataTable("eaMaintenance")
                            SqlAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row into a new table named eaMaintenance. When the table has no rows, the result
    ''' is an empty DataTable, not Nothing. The caller owns the returned table.
    ''' </summary>
    Friend Shared Function GetDataTable() As System.Data.DataTable

        Try
            Dim strSQL As String

            ' Fill with default settings gives the DataTable no PrimaryKey, so Rows.Find cannot be
            ' used on the result. LookupDataRowFromTable, which filters with Select, works without
            ' one.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        ' The table is created before Fill, so even an empty result keeps the
                        ' column schema.
                        GetDataTable = New DataTable("eaMaintenance")
                        ' By default Fill accepts the changes it makes, so every loaded row is in
                        ' the Unchanged state. GetChanges on the result returns nothing until the
                        ' caller edits a row.
                        SqlAdapter.Fill(GetDataTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table, ordered by the caller's ORDER BY text after CheckOrderBy screens it. An example
    ''' argument is "[MaintenanceStartDate] DESC".
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As System.Data.DataTable

        Try
            Dim strSQL As String

            ' CheckOrderBy runs while the string is being built, before any connection opens, so a
            ' rejected ORDER BY fails without contacting the server. A blank strOrderBy gives
            ' "ORDER BY (SELECT NULL)": the same rows as GetDataTable, in no set order.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTableSort = New DataTable("eaMaintenance")
                        ' Fill adds rows in the order the server sends them, so the DataTable
                        ' keeps the ORDER BY sequence.
                        SqlAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' All rows that exactly match every parameter, joined with AND. With no parameters it returns
    ''' the whole table. The result is an empty table when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' Each parameter keeps whatever SqlDbType and Size the caller gave it. A value
                    ' whose type differs from the column's is converted by the server under its
                    ' usual rules, for example an Int compared with a bigint column.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTable = New DataTable("eaMaintenance")
                        ' A NULL column value arrives in the DataTable as DBNull.Value, not
                        ' Nothing. Callers test it with IsDBNull or DataRow.IsNull before
                        ' converting it.
                        SqlAdapter.Fill(GetDataTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter followed by the caller's ordering.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            ' ORDER BY must come after WHERE in T-SQL, so it is appended last.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' strOrderBy has to come before aspParams, because a ParamArray must be the
                    ' last parameter. Since the ParamArray accepts only SqlParameter objects, a
                    ' filter value cannot be passed in place of the order text by mistake.
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTableSort = New DataTable("eaMaintenance")
                        SqlAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Table of all rows where string values match by LIKE and other values by "=". Wildcards come
    ''' from the caller's values.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    ' With several string parameters, every pattern must match its own column in
                    ' the same row. For example, @MaintenanceInstructions = "oil%" and
                    ' @MaintenanceWarrantyProvider = "%service%" keep only rows that satisfy both.
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTableLike = New DataTable("eaMaintenance")
                        SqlAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter followed by the caller's ordering. ORDER BY is appended after WHERE.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            ' The sort is applied to the LIKE-filtered rows. For example, "MaintenanceStartDate
            ' DESC" lists the matching rows with the latest start date first.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTableLikeSort = New DataTable("eaMaintenance")
                        SqlAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Table form of the key lookup. It is empty, not Nothing, when the key has no row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' When the key exists, Rows(0) holds the same values that
                    ' GetDataRow(lngMaintenanceID) returns. When it does not, the table has the
                    ' nine columns and no rows.
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTable = New DataTable("eaMaintenance")
                        SqlAdapter.Fill(GetDataTable)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with the caller's ordering. The ordering matters only if more than one row
    ''' carries the key.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            ' With a blank order text the clause becomes "ORDER BY (SELECT NULL)", which leaves
            ' the result unchanged, so passing an empty string here behaves like GetDataTable with
            ' the key.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataTableSort = New DataTable("eaMaintenance")
                        SqlAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fill with a table name puts the rows in a table called eaMaintenance. Callers can then read
    ''' ds.Tables("eaMaintenance").
    ''' </summary>
    Friend Shared Function GetDataSet() As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        ' A new DataSet is built on every call, and the caller owns it.
                        GetDataSet = New DataSet
                        ' Filling the same DataSet again under this name would append rows to the
                        ' existing table. Each call here starts from a new DataSet, so the table
                        ' holds exactly one query's result.
                        SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table, ordered by the caller's screened ORDER BY text, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSetSort = New DataSet
                        ' ds.Tables("eaMaintenance") is the only table in the DataSet, so
                        ' Tables(0) reaches the same ordered rows.
                        SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter returned in a DataSet. With no parameters the DataSet holds every row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Column names come only from parameter names. A misspelled name such as
                ' @MaintainanceID reaches the server as an unknown column, and the server's
                ' refusal comes back wrapped.
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSet = New DataSet
                        SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter plus the caller's ordering, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            ' The order text may name any column of eaMaintenance, not just the filtered ones. A
            ' column that does not exist passes CheckOrderBy and is then refused by the server.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSetSort = New DataSet
                        SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter for string values and "=" for others, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Only a Value whose runtime type is String selects LIKE. A Char, or a string held
                ' in a SqlString, goes through "=" instead.
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSetLike = New DataSet
                        SqlAdapter.Fill(GetDataSetLike, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter plus the caller's ordering, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            ' ASC is the default direction, so "[MaintenanceWarrantyEnds]" alone lists the
            ' matching rows from the earliest warranty end onward.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSetLikeSort = New DataSet
                        SqlAdapter.Fill(GetDataSetLikeSort, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup returned in a DataSet. Its table is empty when the key has no row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSet = New DataSet
                        SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with the caller's ordering, returned in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            ' The key filter means the ordering only matters when several rows share the key. The
            ' text is still screened, so an invalid order text fails even when one row would come
            ' back.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetDataSetSort = New DataSet
                        SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same query and result shape as GetDataSet by key. The DataSet's table is named
    ''' eaMaintenance.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetRecord = New DataSet
                        SqlAdapter.Fill(GetRecord, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names GetRecord, which keeps its failures apart from GetDataSet's in
            ' logs even though the two queries match.
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match filter returned in a DataSet, like GetDataSet with parameters.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' This WHERE text is the same as the one GetDataSet builds from parameters, so
                ' both return the same rows for the same arguments.
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetRecord = New DataSet
                        SqlAdapter.Fill(GetRecord, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filter returned in a DataSet, like GetDataSetLike.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' A string value with no wildcard still goes through LIKE and then matches only
                ' that exact text, within the column collation's rules for case.
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddRange(aspParams)
                    Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                        GetRecordLike = New DataSet
                        SqlAdapter.Fill(GetRecordLike, "eaMaintenance")
                    End Using
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row of the whole table, read on the caller's connection. SqlDataAdapter.Fill opens
    ''' scConnection if it is closed and closes it again afterwards; an open connection is left
    ''' open. No transaction is attached, so a pending transaction on scConnection makes SqlClient
    ''' refuse the read.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            ' The command borrows scConnection for this read only. The command and the adapter are
            ' disposed here, but the connection is not.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' Changing values in the returned row changes only memory. To store
                            ' them, the caller passes them to one of the Update overloads.
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match first-row lookup on the caller's connection. Nothing is returned when no row
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                ' Because Fill opens a closed scConnection and closes it again, a caller may pass
                ' a closed connection here, at the cost of an open and a close on every call.
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE first-row lookup on the caller's connection. String values may carry wildcards.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Several string parameters are combined with AND, so each pattern has to match
                ' its own column in the same row.
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection, or Nothing when the key has no row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                ' This read runs under the isolation level scConnection currently has. At the
                ' default READ COMMITTED level it does not see other sessions' uncommitted
                ' changes.
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table on the caller's connection. Fill leaves the connection in the open or closed
    ''' state it was in before.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    ' The command keeps SqlCommand's default timeout of 30 seconds. A read that
                    ' runs longer raises a timeout SqlException, which reaches the caller wrapped.
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table with the caller's ordering, on the caller's connection. The order argument comes
    ''' first in this signature.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match table on the caller's connection. With no parameters it returns all rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            ' The WHERE text built here is the same in every exact-match form; the forms differ
            ' only in result shape and in the connection and transaction they use.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                ' The command carries no transaction. If scConnection has one pending, the
                ' transactional overload has to be used instead.
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match table with the caller's ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered table on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            ' A pattern that starts with '%' or '_' gives the server no prefix to seek on, so it
            ' is compared against every row. A pattern such as "oil%" can use an index on the
            ' column if there is one.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableLike = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered table with the caller's ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableLikeSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup as a table on the caller's connection. It is empty when the key has no row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            ' If scConnection is Nothing, Fill raises InvalidOperationException because the
            ' command has no connection, and the error reaches the caller wrapped.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    ' The DataTable is named eaMaintenance, which is also the element name
                    ' WriteXml gives each row if the caller serializes the table.
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table in a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    ' The DataSet holds the rows as they were at the moment of reading. Later
                    ' changes in the database show up only when the caller reads again.
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table with the caller's ordering in a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As System.Data.DataSet

        Try
            Dim strSQL As String

            ' ORDER BY runs on the server, so text columns sort by their collation's rules for
            ' case and accents rather than by .NET string comparison, and dates sort as dates
            ' rather than as text.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetSort = New DataSet
                    SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet with the caller's ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetSort = New DataSet
                    SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetLike = New DataSet
                    SqlAdapter.Fill(GetDataSetLike, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet with the caller's ordering, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetLikeSort = New DataSet
                    SqlAdapter.Fill(GetDataSetLikeSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup in a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with ordering in a DataSet, on the caller's connection.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetSort = New DataSet
                    SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup in a DataSet on the caller's connection. It is the same as GetDataSet with a key.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecord = New DataSet
                    SqlAdapter.Fill(GetRecord, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet on the caller's connection. It is the same as GetDataSet with
    ''' parameters.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecord = New DataSet
                    SqlAdapter.Fill(GetRecord, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet on the caller's connection.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecordLike = New DataSet
                    SqlAdapter.Fill(GetRecordLike, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' First row of the whole table, read inside the caller's transaction. Rows that the
    ''' transaction has inserted or changed but not yet committed are visible here. stTransaction
    ''' must belong to scConnection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String

            ' stTransaction may be Nothing. The command then behaves like the connection-only
            ' form, and SqlClient refuses it only if a transaction is actually pending on
            ' scConnection.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            ' Inside the transaction, this read may wait for locks that other sessions hold on the
            ' rows it touches, according to the isolation level the caller chose when the
            ' transaction began.
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match first-row lookup inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The conditions are evaluated against the data as this transaction sees it,
                ' including its own uncommitted inserts, updates and deletes.
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE first-row lookup inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        GetDataRowLike = Nothing
        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            ' Patterns are matched inside the transaction, so a row whose text this transaction
            ' has just changed is matched against its new value.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup inside the caller's transaction. It sees a row inserted earlier in the same
    ''' transaction before that row is committed.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long) As System.Data.DataRow

        GetDataRow = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' A typical sequence is Insert with stTransaction, then this lookup with the
                ' returned key, then the caller's commit. Between the insert and the commit, only
                ' this transaction can find the row.
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    Using dt As New DataTable("eaMaintenance")
                        SqlAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataRow: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table read inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    ' Every row that this transaction can see is loaded at once. Under REPEATABLE
                    ' READ or SERIALIZABLE, the read locks on those rows are held until the caller
                    ' ends the transaction.
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table with the caller's ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As System.Data.DataTable

        Try
            Dim strSQL As String

            ' CheckOrderBy throws before the command is created, so a rejected order text leaves
            ' the transaction as it was.
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' If stTransaction has already been committed or rolled back, SqlClient refuses
                ' the command before running it, and the caller receives a wrapped
                ' InvalidOperationException.
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match table with ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    ' An empty result is still a table with the nine columns. Every failure
                    ' throws, so an empty table always means that no row matched.
                    GetDataTableLike = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered table with ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableLikeSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup as a table inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTable = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long) As System.Data.DataTable

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataTableSort = New DataTable("eaMaintenance")
                    SqlAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataTable: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    ' A connection with a pending transaction is necessarily open, so Fill here
                    ' neither opens nor closes it.
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole table with ordering in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetSort = New DataSet
                    SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet with ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetSort = New DataSet
                    SqlAdapter.Fill(GetDataSetSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetLike = New DataSet
                    SqlAdapter.Fill(GetDataSetLike, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet with ordering, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSetLikeSort = New DataSet
                    SqlAdapter.Fill(GetDataSetLikeSort, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup in a DataSet, inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Within this transaction, a key it deleted earlier is missing from the result,
                ' and a key it inserted earlier is present.
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetDataSet = New DataSet
                    SqlAdapter.Fill(GetDataSet, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetDataSet: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup in a DataSet inside the caller's transaction. It is the same as GetDataSet with a
    ''' key.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long) As System.Data.DataSet

        Try
            Dim strSQL As String

            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecord = New DataSet
                    SqlAdapter.Fill(GetRecord, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact-match DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecord = New DataSet
                    SqlAdapter.Fill(GetRecord, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-filtered DataSet inside the caller's transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataSet

        Try
            Dim strSQL As String
            Dim liFields As New List(Of String)
            strSQL = "SELECT [MaintenanceID], [MaintenanceInstructions], [MaintenanceOccursID], [MaintenanceStartDate], [MaintenanceAssignedToID], [MaintenanceWarrantyEnds], [MaintenanceWarrantyBegins], [MaintenanceWarrantyProvider], [MaintenanceIsActive] FROM [eaMaintenance]"
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liFields.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liFields.Count > 0 Then
                strSQL &= " WHERE " & Join(liFields.ToArray, " AND ")
            End If
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddRange(aspParams)
                Using SqlAdapter As New SqlClient.SqlDataAdapter(SQLCommand)
                    GetRecordLike = New DataSet
                    ' The single table in the DataSet is named eaMaintenance, as in every DataSet
                    ' that this class returns.
                    SqlAdapter.Fill(GetRecordLike, "eaMaintenance")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.GetRecord: Error retrieving data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Removes the row with this key on a private connection. A key with no row deletes nothing and
    ''' raises no error. If another table refers to this key through a foreign key, the server
    ''' refuses the delete and the wrapped exception reports it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngMaintenanceID As Long)

        Try
            Dim strSQL As String

            ' Only the eaMaintenance row is removed. Rows in other tables that refer to it remain
            ' unless the database is set up to cascade the delete.
            strSQL = "DELETE FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            Using SQLConnection As New SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
                    ' AddWithValue sends the Long as BigInt, the same type the Insert and Update
                    ' members use to bind the key.
                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                    ' The affected-row count, 0 for a missing key, is not passed back, so the
                    ' caller cannot tell from this call whether anything was removed.
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Delete: Error deleting data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes on the caller's open connection, outside any transaction. The connection is left
    ''' open.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngMaintenanceID As Long)

        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            ' No transaction is attached. In autocommit mode the removal is final as soon as the
            ' statement completes, and the caller cannot undo it.
            Using SQLCommand As New SqlCommand(strSQL, scConnection)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Delete: Error deleting data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction. The row disappears for other sessions only when the
    ''' caller commits, and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMaintenanceID As Long)

        Try
            Dim strSQL As String

            strSQL = "DELETE FROM [eaMaintenance] WHERE [MaintenanceID] = @MaintenanceID"
            ' Inside the transaction, the deleted row stays locked until the caller commits or
            ' rolls back, so other sessions that try to read or change it may wait until then.
            Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                SQLCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID)
                SQLCommand.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.Delete: Error deleting data from table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Filters a DataTable that is already loaded, in memory, with DataTable.Select; the database
    ''' is not touched. The SqlParameter objects only carry name and value pairs here, and their
    ''' SqlDbType is ignored. Returns the first matching row, or Nothing when none match.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataRow

        Dim liFields As New List(Of String)
        ' Errors from Select, for example comparing a quoted string with a numeric column, are
        ' wrapped in an ApplicationException in the same way as the database errors elsewhere in
        ' this class.
        Try
            ' A parameter name that is not a column of dtTable, such as @MaintainanceID, makes
            ' Select throw when it parses the filter. Nothing checks the names against
            ' dtTable.Columns beforehand.
            For Each sp As SqlParameter In aspParams
                ' Column names in the filter are the parameter name minus its first character, and
                ' they are not bracketed. They must therefore be plain names such as
                ' MaintenanceAssignedToID.
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' The type tests run in this order, and the first match decides. A String of
                ' digits such as "42" is therefore quoted and compared as text, never as a number.
                If TypeOf sp.Value Is String Then
                    ' Strings are quoted with any embedded quote doubled; for example, "it's"
                    ' becomes 'it''s'. Whether case matters follows dtTable.CaseSensitive, which
                    ' is False on a new DataTable.
                    liFields.Add((sp.ParameterName.Substring(1) & " = '") & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    ' Concatenation turns the Boolean into the text True or False, producing for
                    ' example "MaintenanceIsActive = 'True'".
                    liFields.Add((sp.ParameterName.Substring(1) & " = '") & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    ' The invariant culture's general pattern writes month/day/year followed by a
                    ' 24-hour time inside #...#. This gives Select the same literal form whatever
                    ' the machine's regional settings are.
                    liFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    ' Only non-string values reach IsNumeric here. Invariant formatting keeps '.'
                    ' as the decimal point, so 2.5 is written "Col = 2.5" even where the current
                    ' culture uses a comma.
                    liFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    ' A Value of DBNull.Value ends up here and reports the type System.DBNull. A
                    ' Value of Nothing also ends up here, and GetType then fails on it. Either way
                    ' the caller receives the wrapped ApplicationException.
                    Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the filter string is empty, Select returns every row, and the
            ' first row of dtTable is returned.
            Dim dr As System.Data.DataRow() = dtTable.Select(String.Join(" AND ", liFields.ToArray))
            ' Select returns an empty array when nothing matches, and that case and a Nothing
            ' result are handled the same way.
            If dr Is Nothing OrElse dr.Length = 0 Then
                Return Nothing
            Else
                ' The returned row still belongs to dtTable, so editing it edits that table.
                Return dr(0)
            End If
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.LookupDataRowFromTable: Error filtering data in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same filter building as LookupDataRowFromTable, but it returns all matching rows as a new
    ''' table. With no matches the new table is empty, not Nothing.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As System.Data.DataTable, ByVal ParamArray aspParams() As SqlParameter) As System.Data.DataTable

        Dim liFields As New List(Of String)

        Try
            ' Clone copies the columns and constraints but no rows. This gives an empty table of
            ' the same shape to receive the matches.
            Dim dtMatches As DataTable = dtTable.Clone()
            For Each sp As SqlParameter In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Values are written into the filter text itself rather than bound. That is why
                ' strings are quoted and escaped here, while the database members use parameters.
                If TypeOf sp.Value Is String Then
                    liFields.Add((sp.ParameterName.Substring(1) & " = '") & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    liFields.Add((sp.ParameterName.Substring(1) & " = '") & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    liFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", sp.Value))
                ElseIf IsNumeric(sp.Value) Then
                    liFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", sp.Value))
                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & sp.Value.GetType.ToString & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next
            ' With no parameters the filter is empty and every row of dtTable is copied.
            Dim adrs As System.Data.DataRow() = dtTable.Select(String.Join(" AND ", liFields.ToArray))
            If adrs IsNot Nothing Then
                For Each dr As System.Data.DataRow In adrs
                    ' ImportRow copies the values and the row state into dtMatches. Edits to the
                    ' returned table do not reach dtTable, and edits to dtTable do not reach the
                    ' returned table.
                    dtMatches.ImportRow(dr)
                Next
            End If
            ' Because dtMatches is a clone, it has the columns, constraints and table name of
            ' dtTable even when no row matched.
            Return dtMatches
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaMaintenance.LookupDataTableFromTable: Error filtering data in table ""eaMaintenance"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Sets MaintenanceStartDate on the maintenance row that the given asset refers to through
    ''' eaAsset.MaintenanceID. If several assets refer to the same maintenance row, the new date
    ''' applies to all of them. An asset with no linked row changes nothing and raises no error.
    ''' This member has no Try block, so a SqlException reaches the caller without being wrapped.
    ''' SQLConnection must already be open, and no transaction may be pending on it.
    ''' </summary>
    Friend Shared Sub Update(ByVal SQLConnection As SqlConnection, ByVal lngAssetID As Long, ByVal dtMaintenanceDate As Date)

        Dim strSQL As String

        ' UPDATE with FROM and INNER JOIN is T-SQL syntax. The join picks the eaMaintenance rows
        ' whose MaintenanceID equals the asset's MaintenanceID, and only those rows get the new
        ' date. For example, if asset 17 carries MaintenanceID 4, row 4 alone changes. An asset
        ' whose MaintenanceID is NULL joins no row. The names are unbracketed, which works because
        ' none of them contains spaces or is a reserved word.
        strSQL = "UPDATE eaMaintenance SET MaintenanceStartDate = @MaintenanceStartDate FROM eaMaintenance INNER JOIN eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE (eaAsset.AssetID = @AssetID)"

        ' The command carries no transaction, so in autocommit mode the new date is committed as
        ' soon as the statement completes.
        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
            SQLCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
            ' AddWithValue infers DateTime from the Date argument, so the same datetime range and
            ' rounding apply as in Insert.
            SQLCommand.Parameters.AddWithValue("@MaintenanceStartDate", dtMaintenanceDate)
            ' If the command throws, End Using still disposes it, while SQLConnection stays open
            ' and remains the caller's.
            SQLCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Existence check: returns lngMaintenanceID when a row with that key exists, and 0 when none
    ''' does. The connection must already be open, because ExecuteReader does not open it.
    ''' </summary>
    Friend Shared Function GetID(ByVal SqlConnection As SqlConnection, ByVal lngMaintenanceID As Long) As Long

        Dim strSQL As String
        ' 0 doubles as the not-found result, so a row whose key really is 0 cannot be told apart
        ' from a missing one.
        Dim lngReturnID As Long = 0

        ' Only the key column is selected, so the check transfers no other data from the row.
        strSQL = "SELECT MaintenanceID FROM eaMaintenance " &
                 "WHERE (MaintenanceID = @MaintenanceID)"

        Using SqlCommand As New SqlCommand(strSQL, SqlConnection)
            SqlCommand.Parameters.AddWithValue("@MaintenanceID", lngMaintenanceID).Value = lngMaintenanceID

            ' ExecuteReader needs SqlConnection to be open. Because the command carries no
            ' transaction, no transaction may be pending on the connection either. Either problem
            ' raises InvalidOperationException, which reaches the caller unwrapped, because this
            ' member has no Try.
            Dim reader As SqlDataReader = SqlCommand.ExecuteReader()

            ' Every matched row carries the same key, so however many rows are read, the value
            ' kept is the same.
            While reader.Read()
                ' reader(0) returns an Object. Assigning it to a Long converts it at run time,
                ' which compiles only when Option Strict is Off.
                lngReturnID = reader(0)
            End While
            ' While a reader is open, the connection accepts no other command unless MARS is
            ' enabled. The reader is therefore closed before the method returns.
            reader.Close()

        End Using
        ' For example, GetID(conn, 42) returns 42 when row 42 exists and 0 when it does not, so
        ' callers test the result against 0.
        Return lngReturnID

    End Function

End Class
