''' <summary>
''' Gives the program shared, SQL Server backed insert, update, read and delete operations on the
''' eaMobileInvCheckIn table. Most operations come in three forms: one that opens and closes its own
''' connection from ApplicationVariables.gConnectionString, one that runs on a caller's connection,
''' and one that also enlists a caller's transaction, whose lifetimes stay with the caller. Filtered
''' reads turn each SqlParameter name, minus its '@', into a column reference, and sorted reads pass
''' the caller's order text through CheckOrderBy before it reaches the SQL. The two Lookup methods
''' filter an already loaded DataTable in memory, and failures other than thread aborts resurface as
''' an ApplicationException prefixed with class and method name.
''' </summary>
Friend NotInheritable Class clseaMobileInvCheckIn

#Region "Insert Methods"

    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Function Insert( _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        ) As Decimal
        ' Insert a record into the database and return the MobileInvCheckInID
        '
        Dim strSQL As String
        ' The new key is fetched by a second statement of its own, run after the INSERT on the
        ' same open connection, because @@Identity reports the last identity value generated in
        ' the current session.
        Dim strIdentity As String
        ' Receives the new key converted to Decimal, the same type every overload here uses when
        ' it sends MobileInvCheckInID to the server, so the returned value can be passed straight
        ' to Update, GetDataRow or Delete.
        Dim decMobileInvCheckInID As Decimal

        ' A failure while opening the connection, running the INSERT or reading the key ends in
        ' the catch clauses below, so no key is returned for a row that was not confirmed.
        Try
            '
            ' Do the insert
            '
            strSQL = "INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            ")"

            ' A new connection is created for this call alone; the Using block disposes it even
            ' when an exception leaves early, so the connection is released whether or not the
            ' statements succeed.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection must be open before ExecuteNonQuery, which, unlike a data
                ' adapter's Fill, does not open a closed connection by itself.
                scConnection.Open()
                '
                ' Do the insert
                '
                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' VarChar parameters are given no size, so the provider sizes each one from
                    ' its string. A string argument left as Nothing counts as an unsupplied
                    ' parameter rather than NULL and makes the server reject the statement, so
                    ' every string argument has to be set.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                    ' The Date travels as SQL DateTime, whose range begins in the year 1753; an
                    ' uninitialised Date lies below that range and fails with a SqlDateTime
                    ' overflow, which the general catch below wraps.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                    ' No precision or scale is set on this Decimal parameter, so the provider
                    ' derives them from the quantity passed in.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                    cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                    cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                    ' The affected-row count returned by ExecuteNonQuery is ignored; success is
                    ' signalled only by the absence of an exception.
                    cmdToExecute.ExecuteNonQuery()
                End Using

                '
                ' Retrieve the mobileInvCheckIn ID.
                '
                strIdentity = "SELECT @@Identity"
                ' Running on the connection that just performed the INSERT is what makes
                ' @@Identity return this row's key; on another connection it would describe that
                ' session's activity instead.
                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strIdentity, scConnection)
                    ' ExecuteScalar yields the first column of the first row as an Object and CDec
                    ' converts it; if the identity counter last issued 41 with an increment of 1,
                    ' the INSERT above produces 42 and 42D is returned.
                    decMobileInvCheckInID = CDec(cmdToExecute.ExecuteScalar)
                End Using

                ' Closing here returns the connection to the pool at the end of normal work,
                ' before the Using block disposes the object.
                scConnection.Close()
            End Using

            ' Reached only when the INSERT and the identity read both completed; the value is the
            ' one read by ExecuteScalar above.
            Return decMobileInvCheckInID

        Catch ex As Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown untouched so it keeps its own type instead of
            ' being wrapped; the runtime re-raises it at the end of any catch block regardless.
            Throw
        Catch ex As Exception
            ' Every other failure becomes an ApplicationException whose message starts with the
            ' class and method name and whose InnerException is the original, so a server error
            ' appears as its own text after that prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn" using the primary key provided in the arguments.
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Insert( _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        ' Insert a record into the database using the mobileInvCheckIn ID provided in the parameters.
        '
        Dim strSQL As String

        ' The batch below switches IDENTITY_INSERT on, inserts with the caller's key and switches
        ' it off again in one round trip, because the setting belongs to the session and only one
        ' table per session may have it on at a time.
        Try
            '
            ' Do the insert
            '
            strSQL = "SET IDENTITY_INSERT [eaMobileInvCheckIn] ON; INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInID], " & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInID, " & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            "); SET IDENTITY_INSERT [eaMobileInvCheckIn] OFF"

            ' The IDENTITY_INSERT switch is made on this call's own connection, so it does not
            ' change the state of any other session using the table.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                '
                ' Do the insert
                '
                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Example: inserting key 1000 while the identity counter stands at 42 makes
                    ' SQL Server raise the counter to 1000, so the next row added through a
                    ' key-returning Insert receives 1001 with an increment of 1.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                    cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                    cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                    cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                    cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                    cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                    ' No key is read back here, because the caller supplied it.
                    cmdToExecute.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures of the whole batch, such as an explicit key the server refuses, surface
            ' here wrapped under the Insert prefix with the server error kept as InnerException.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        ) As Decimal
        ' Insert a record into the database and return the MobileInvCheckInID, using the connection provided.
        '
        Dim strSQL As String
        ' No connection is created here: scConnection belongs to the caller, must already be open
        ' because ExecuteNonQuery will not open it, and is left open when this method returns.
        Dim strIdentity As String
        Dim decMobileInvCheckInID As Decimal

        ' Errors are wrapped, but the caller's connection is neither closed nor reset, so it stays
        ' in whatever state the failure left it.
        Try
            '
            ' Do the insert
            '
            strSQL = "INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            ")"

            ' No transaction is attached, so this overload fits connections without a pending
            ' local transaction; SqlClient refuses to run a command on a connection with an open
            ' transaction unless the command carries it, which the overload taking stTransaction
            ' does.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                cmdToExecute.ExecuteNonQuery()
            End Using

            '
            ' Retrieve the mobileInvCheckIn ID.
            '
            strIdentity = "SELECT @@Identity"
            ' Reusing scConnection for the identity query keeps it in the session that performed
            ' the INSERT, which is what @@Identity needs to report this row's key.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strIdentity, scConnection)
                ' CDec turns the scalar into the Decimal key the caller receives, for example 43D
                ' for the row after key 42 when the identity increment is 1.
                decMobileInvCheckInID = CDec(cmdToExecute.ExecuteScalar)
            End Using

            ' Returned without closing scConnection; closing it stays the caller's job.
            Return decMobileInvCheckInID

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped exception leaves scConnection open; the caller decides whether to
            ' continue with it or dispose it.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn", using both the active database connection and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        ' Insert a record into the database using the mobileInvCheckIn ID and connection provided in the parameters.
        '
        Dim strSQL As String

        ' The statement names MobileInvCheckInID explicitly but carries no IDENTITY_INSERT switch,
        ' unlike the overload that opens its own connection, so the caller must already have run
        ' SET IDENTITY_INSERT [eaMobileInvCheckIn] ON on this connection or the server rejects the
        ' explicit key.
        Try
            '
            ' Do the insert
            '
            strSQL = "INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInID], " & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInID, " & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            ")"

            ' scConnection must be open and without a pending transaction, for the same reasons as
            ' in the key-returning connection overload.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' With the identity switch on, a key above the current identity counter raises the
                ' counter, so keys generated later continue after the largest explicit one.
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                ' Nothing is read back, and switching IDENTITY_INSERT off again on this connection
                ' is left to the caller.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A rejected explicit key, including one refused because the identity switch is off,
            ' arrives here as an ApplicationException with the server error inside.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn" using both the active database connection and database transaction provided as arguments.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        ) As Decimal
        ' Insert a record into the database and return the MobileInvCheckInID, using the connection and transaction provided.
        '
        Dim strSQL As String
        ' The same two-step approach as the other key-returning overloads, but both commands are
        ' enlisted in stTransaction, which must belong to scConnection and still be pending;
        ' SqlClient rejects a transaction from another connection or one already committed or
        ' rolled back.
        Dim strIdentity As String
        Dim decMobileInvCheckInID As Decimal

        Try
            '
            ' Do the insert
            '
            strSQL = "INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            ")"

            ' Passing stTransaction makes the INSERT part of the caller's unit of work: other
            ' sessions do not see it as committed until the caller commits, and a rollback removes
            ' the row.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                cmdToExecute.ExecuteNonQuery()
            End Using

            '
            ' Retrieve the mobileInvCheckIn ID.
            '
            strIdentity = "SELECT @@Identity"
            ' The identity query carries the same transaction as well; a command without it would
            ' be refused while the transaction is pending on this connection.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strIdentity, scConnection, stTransaction)
                ' The key is read inside the transaction. If the caller later rolls back, the row
                ' disappears but SQL Server does not hand that identity value out again, so keys
                ' can show gaps; a rolled-back 42 leaves the next insert at 43.
                decMobileInvCheckInID = CDec(cmdToExecute.ExecuteScalar)
            End Using

            ' The transaction is neither committed nor rolled back here; that decision, and
            ' closing the connection, stay with the caller.
            Return decMobileInvCheckInID

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' On failure the exception is wrapped and rethrown without touching stTransaction, so
            ' the caller's handler must roll it back if the unit of work should be abandoned.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Insert a record into the table "eaMobileInvCheckIn" using the active database connection, database transaction and primary key provided as arguments.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        ' Insert a record into the database using the mobileInvCheckIn ID, connection and transaction provided in the arguments.
        '
        Dim strSQL As String

        ' As in the connection-only overload with an explicit key, the text has no IDENTITY_INSERT
        ' switch; the caller must have turned it on for this table on this connection before
        ' calling.
        Try
            '
            ' Do the insert
            '
            strSQL = "INSERT INTO [eaMobileInvCheckIn] (" & _
                "[MobileInvCheckInID], " & _
                "[MobileInvCheckInAssetNo], " & _
                "[MobileInvCheckInScannedDate], " & _
                "[MobileInvCheckInQty], " & _
                "[MobileInvCheckInSite], " & _
                "[MobileInvCheckInLocation]" & _
            ") VALUES (" & _
                "@MobileInvCheckInID, " & _
                "@MobileInvCheckInAssetNo, " & _
                "@MobileInvCheckInScannedDate, " & _
                "@MobileInvCheckInQty, " & _
                "@MobileInvCheckInSite, " & _
                "@MobileInvCheckInLocation" & _
            ")"

            ' Enlisting stTransaction lets an explicit-key insert commit or roll back together
            ' with the caller's other statements on the same connection.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Binding the key as Decimal matches the type used by the Update, GetDataRow and
                ' Delete overloads, so one Decimal value identifies the row throughout.
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction stays pending after a failure; the caller must roll it back or
            ' commit it.
            Throw New ApplicationException("clseaMobileInvCheckIn.Insert: Error inserting record to table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub

#End Region


#Region "Update Methods"

    ''' <summary>
    ''' Update a record in the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Update( _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        Dim strSQL As String

        Try
            ' Every non-key column is overwritten, so a caller changing one field must pass the
            ' current values of the other four; the ParamArray overload changes only the named
            ' columns instead.
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & _
                        "[MobileInvCheckInAssetNo] = @MobileInvCheckInAssetNo, " & _
                        "[MobileInvCheckInScannedDate] = @MobileInvCheckInScannedDate, " & _
                        "[MobileInvCheckInQty] = @MobileInvCheckInQty, " & _
                        "[MobileInvCheckInSite] = @MobileInvCheckInSite, " & _
                        "[MobileInvCheckInLocation] = @MobileInvCheckInLocation " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Opens its own connection without a transaction, so the update commits on its own and
            ' cannot join a caller's unit of work.
            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The WHERE clause uses only the key; an ID that matches no row updates
                    ' nothing and raises no error.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                    ' The same requirement as for inserts applies: a Nothing string leaves its
                    ' parameter unsupplied and the server rejects the whole statement.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                    cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                    cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                    cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                    cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                    ' The number of rows updated is not returned, so this call alone cannot tell a
                    ' successful update from a missing key.
                    cmdToExecute.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped under the Update prefix, with the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Update one or more fields in a single record in the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal decMobileInvCheckInID As Decimal, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim strSQL As String
        ' Collects one "[Column] = @Column" assignment per parameter, in the order the caller
        ' passed them.
        Dim lstSet As New List(Of String)

        Try
            ' Each parameter's name supplies both the column and the placeholder, so parameter
            ' names must equal column names; a name that is not a column makes the server reject
            ' the statement.
            For Each spCurrent In aspParams
                ' The '@' check rejects names such as "MobileInvCheckInQty"; the exception is
                ' caught by the general handler below and rewrapped, so the caller sees the Update
                ' prefix followed by "Parameter name missing leading '@'. Parameter:
                ' MobileInvCheckInQty".
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' TrimStart strips only leading '@' characters to form the column, so
                    ' "@MobileInvCheckInQty" becomes "[MobileInvCheckInQty] =
                    ' @MobileInvCheckInQty".
                    lstSet.Add("[" & spCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' With parameters for quantity and site the text reads "UPDATE [eaMobileInvCheckIn]
            ' SET [MobileInvCheckInQty] = @MobileInvCheckInQty, [MobileInvCheckInSite] =
            ' @MobileInvCheckInSite WHERE [MobileInvCheckInID] = @MobileInvCheckInID". With no
            ' parameters the SET list is empty, the server rejects the text and the error is
            ' wrapped below.
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & String.Join(", ", lstSet.ToArray) & _
                        " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' A private connection again, so this partial update commits on its own.
            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The key is bound here under its fixed name, separately from aspParams, so
                    ' the caller's list holds only the columns to change.
                    cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                    ' AddRange attaches the caller's own SqlParameter objects with whatever
                    ' SqlDbType, size and value they were built with; the assignment text matches
                    ' them because it was derived from these same names.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    cmdToExecute.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both the '@' check and server errors leave through this wrapper with the Update
            ' prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Update a record in the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        Dim strSQL As String

        Try
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & _
                        "[MobileInvCheckInAssetNo] = @MobileInvCheckInAssetNo, " & _
                        "[MobileInvCheckInScannedDate] = @MobileInvCheckInScannedDate, " & _
                        "[MobileInvCheckInQty] = @MobileInvCheckInQty, " & _
                        "[MobileInvCheckInSite] = @MobileInvCheckInSite, " & _
                        "[MobileInvCheckInLocation] = @MobileInvCheckInLocation " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Runs on the caller's connection without a transaction: ExecuteNonQuery needs it open
            ' already, and a connection with a pending transaction needs the overload taking
            ' stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is bound as Decimal; when no row has it, the statement changes nothing
                ' and reports no error.
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                ' The row count is discarded and the caller's connection stays open afterwards.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped without closing scConnection, which stays under the caller's control.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Update one or more fields in a single record in the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal decMobileInvCheckInID As Decimal, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim strSQL As String
        ' Built from the caller's parameters exactly as in the standalone partial update, but
        ' executed on the caller's connection.
        Dim lstSet As New List(Of String)

        Try
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Example: a parameter "@MobileInvCheckInLocation" yields
                    ' "[MobileInvCheckInLocation] = @MobileInvCheckInLocation", and the location
                    ' value travels only in the parameter, never in the statement text.
                    lstSet.Add("[" & spCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' An empty parameter list still produces a SET with nothing after it, which the server
            ' refuses; the error then comes back through the wrapper below.
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & String.Join(", ", lstSet.ToArray) & _
                        " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' The caller's connection must be open and free of a pending transaction, since
            ' ExecuteNonQuery neither opens it nor picks up a transaction by itself.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                ' The caller's parameters follow the key parameter in the collection; SqlClient
                ' binds parameters by name, so their position does not matter.
                cmdToExecute.Parameters.AddRange(aspParams)
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection is left open after a wrapped failure.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Update a record in the table "eaMobileInvCheckIn", using both the active database connection and database transaction provided as arguments.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="strMobileInvCheckInAssetNo"></param>
    ''' <param name="dtMobileInvCheckInScannedDate"></param>
    ''' <param name="decMobileInvCheckInQty"></param>
    ''' <param name="strMobileInvCheckInSite"></param>
    ''' <param name="strMobileInvCheckInLocation"></param>
    Friend Shared Sub Update( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal, _
            ByVal strMobileInvCheckInAssetNo As String, _
            ByVal dtMobileInvCheckInScannedDate As Date, _
            ByVal decMobileInvCheckInQty As Decimal, _
            ByVal strMobileInvCheckInSite As String, _
            ByVal strMobileInvCheckInLocation As String _
        )
        Dim strSQL As String

        Try
            ' A whole-row overwrite enlisted in the caller's transaction, so a later rollback
            ' restores all five columns to their earlier values.
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & _
                        "[MobileInvCheckInAssetNo] = @MobileInvCheckInAssetNo, " & _
                        "[MobileInvCheckInScannedDate] = @MobileInvCheckInScannedDate, " & _
                        "[MobileInvCheckInQty] = @MobileInvCheckInQty, " & _
                        "[MobileInvCheckInSite] = @MobileInvCheckInSite, " & _
                        "[MobileInvCheckInLocation] = @MobileInvCheckInLocation " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' stTransaction must belong to scConnection and still be pending, or SqlClient refuses
            ' the command.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key decides the single target; with no matching row the update is a silent
                ' no-op inside the transaction.
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                cmdToExecute.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar).Value = strMobileInvCheckInAssetNo
                cmdToExecute.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime).Value = dtMobileInvCheckInScannedDate
                cmdToExecute.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal).Value = decMobileInvCheckInQty
                cmdToExecute.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar).Value = strMobileInvCheckInSite
                cmdToExecute.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar).Value = strMobileInvCheckInLocation
                ' Neither commit nor rollback happens here; the change stays pending until the
                ' caller ends the transaction.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction remains pending after an error, for the caller to roll back.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Update one or more fields in a single record in the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal decMobileInvCheckInID As Decimal, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim strSQL As String
        Dim lstSet As New List(Of String)

        Try
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Example: "@MobileInvCheckInScannedDate" becomes
                    ' "[MobileInvCheckInScannedDate] = @MobileInvCheckInScannedDate"; only the
                    ' named columns change and the rest of the row keeps its values.
                    lstSet.Add("[" & spCurrent.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' The same text as the other partial updates; an empty list again produces a SET
            ' clause the server refuses.
            strSQL = "UPDATE [eaMobileInvCheckIn] SET " & String.Join(", ", lstSet.ToArray) & _
                        " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Enlisted in stTransaction, so several partial updates can be committed or rolled
            ' back as one unit by the caller.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.Add("@MobileInvCheckInID", SqlDbType.Decimal).Value = decMobileInvCheckInID
                ' The caller's SqlParameter objects are attached as they are, after the key
                ' parameter.
                cmdToExecute.Parameters.AddRange(aspParams)
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The pending transaction is left for the caller to resolve after a wrapped failure.
            Throw New ApplicationException("clseaMobileInvCheckIn.Update: Error updating record in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub

#End Region


#Region "GetDataRow Methods"

    ''' <summary>
    ''' Return a populated datarow from the table "eaMobileInvCheckIn".
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' Return the first record as a populated datarow from the database
        '
        Dim strSQL As String
        ' Stays Nothing unless the query returns at least one row, so an empty table yields
        ' Nothing rather than an error.
        Dim drRecord As DataRow = Nothing

        Try
            ' There is no WHERE and no ORDER BY, so which row comes first is whatever order the
            ' server returns, not one defined by any column.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' A private connection, opened and closed within this call.
            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        ' The row handed back belongs to this table, so its Table property refers
                        ' to it and its columns are the six selected above.
                        Using dtTable As New DataTable("eaMobileInvCheckIn")
                            ' Fill reads every row of the table into memory, and only the first is
                            ' kept.
                            sdaDataAdapter.Fill(dtTable)
                            ' Checking the count keeps Rows(0) from throwing on an empty result.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' Returned after the Try, so it is reached only when no exception was raised.
        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim strSQL As String
        ' Collects one "[Column] = @Column" condition per parameter.
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' Each parameter becomes one equality test; with no parameters there is no WHERE
            ' clause and the whole table is read.
            For Each spCurrent In aspParams
                ' A name without '@' stops the build before any connection is opened, and the
                ' message is rewrapped by the catch below.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Trim removes leading and trailing '@' characters from the name, so
                    ' "@MobileInvCheckInSite" gives "[MobileInvCheckInSite] =
                    ' @MobileInvCheckInSite".
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' WHERE is added only when there is at least one condition, so an empty parameter list
            ' behaves like the parameterless overload.
            If lstWhere.Count > 0 Then
                ' Conditions are joined with AND, so all must hold: site and location together
                ' give "... WHERE [MobileInvCheckInSite] = @MobileInvCheckInSite AND
                ' [MobileInvCheckInLocation] = @MobileInvCheckInLocation".
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The parameter objects are added after the text is built; their names match
                    ' the placeholders because both come from the same ParameterName.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtTable As New DataTable("eaMobileInvCheckIn")
                            ' Several rows may satisfy the filter, and all of them are loaded.
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first row, in an order no clause fixes, is returned;
                                ' callers expecting one match must make the filter specific
                                ' enough.
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both the '@' check and server errors are wrapped here under the GetDataRow prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn" using like comparisons for string data.
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        Dim strSQL As String
        ' Collects conditions that use LIKE for text values and '=' for all others.
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' Each parameter contributes one condition, chosen by the runtime type of its value.
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Only values of type String switch to LIKE, so the caller puts wildcards into
                    ' the value itself: "W%" for the site matches every site beginning with W, and
                    ' '_' stands for one character.
                    If TypeOf spCurrent.Value Is String Then
                        ' Inside a LIKE pattern the characters '%', '_' and '[' keep their pattern
                        ' meaning, so a value containing them is not matched literally; a value
                        ' without them compares much like equality.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Numbers, dates, and a value of Nothing or DBNull take '='; under the
                        ' server's default null handling '= NULL' matches no rows.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            ' No conditions means no WHERE and the whole table is read, as in the exact-match
            ' overload.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The parameters are attached as built by the caller; a String value is sent
                    ' as the pattern text.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtTable As New DataTable("eaMobileInvCheckIn")
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' The first of possibly many LIKE matches is returned, in an order
                                ' no clause fixes.
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message carries the GetDataRow prefix shared with the exact-match
            ' overloads.
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return a populated datarow from the table "eaMobileInvCheckIn", using the primary key provided. 
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataRow(ByVal decMobileInvCheckInID As Decimal) As DataRow
        Dim strSQL As String
        ' Nothing is returned when no row carries the given key.
        Dim drRecord As DataRow = Nothing

        Try
            ' Filters on the key alone, so the result holds only rows with that exact ID.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' AddWithValue infers the SQL type from the Decimal argument, giving the same
                    ' Decimal parameter type the explicit Add calls use in the insert and update
                    ' methods.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        Using dtTable As New DataTable("eaMobileInvCheckIn")
                            sdaDataAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' The first matching row is returned; with no match the table
                                ' stays empty and the method returns Nothing.
                                drRecord = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function

#End Region


#Region "GetDataTable Methods"

    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn".
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        ' Declared without a value; it is assigned inside the Try before the normal Return, and
        ' every failure path throws, so the Return never sees it unassigned.
        Dim dtTable As DataTable

        Try
            ' The whole table, unfiltered and unsorted.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        ' Named after the database table, so the returned DataTable's TableName is
                        ' "eaMobileInvCheckIn".
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' Fill creates the six columns from the result's schema, so even an empty
                        ' table comes back with its columns and zero rows.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' The caller owns the returned table; it is not disposed here.
        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' CheckOrderBy runs while the text is built, inside the Try, so a rejected sort
            ' expression throws before any connection opens and is wrapped under the GetDataTable
            ' prefix; "MobileInvCheckInScannedDate desc" becomes "ORDER BY
            ' [MobileInvCheckInScannedDate] DESC".
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The connection is opened only after the sort text has been accepted.
            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' Rows arrive in the validated order, and the DataTable keeps that order
                        ' in its Rows collection.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strSQL As String
        ' Collects the equality conditions built from the caller's parameter names.
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' One equality condition per parameter, all required together.
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' "@MobileInvCheckInQty" with value 5 adds "[MobileInvCheckInQty] =
                    ' @MobileInvCheckInQty"; the 5 travels only in the parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Without parameters no WHERE is added and every row of the table is loaded.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The caller's parameter objects supply the values for the placeholders just
                    ' written.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' All matching rows are loaded, in an order no clause fixes; an empty
                        ' match still gives a table with its six columns.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated datatable from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strSQL As String
        ' Conditions for the WHERE clause, built before the ORDER BY is appended.
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions only; this overload never uses LIKE.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' WHERE is added only when at least one condition exists.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' ORDER BY must follow WHERE in SQL, so the sort is appended after the conditions;
            ' with a quantity filter and "MobileInvCheckInSite" as order the text ends "WHERE
            ' [MobileInvCheckInQty] = @MobileInvCheckInQty ORDER BY [MobileInvCheckInSite]".
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' Parameters are attached after both clauses are in place; the ORDER BY text
                    ' holds no placeholders.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' The filtered rows arrive in the validated sort order.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn" using a like comparison for string data.
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strSQL As String
        ' Conditions that use LIKE for String values and '=' for all others.
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' A String value such as "%A%" for the asset number becomes
                    ' "[MobileInvCheckInAssetNo] LIKE @MobileInvCheckInAssetNo" and matches asset
                    ' numbers containing A.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Non-string values, including Nothing or DBNull, compare with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                ' The mixed conditions are combined with AND.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' Every row matching all patterns is loaded, unsorted.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated datatable from the table "eaMobileInvCheckIn" using a like comparison for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim strSQL As String
        ' Conditions for a LIKE-based filter that is then sorted.
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values become LIKE patterns, so the caller's wildcards decide how broad
                    ' the match is.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Values of every other type use plain equality.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated sort comes after the WHERE clause, as SQL requires.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        ' Rows matching the patterns are loaded in the requested order.
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn", using the primary key provided. 
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTable(ByVal decMobileInvCheckInID As Decimal) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' Holds the rows whose key equals the argument, or none, as a table rather than a
            ' single row.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' AddWithValue types the key from the Decimal argument.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' An ID with no row gives an empty table with the six columns, not Nothing.
        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn", using the primary key provided. 
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal decMobileInvCheckInID As Decimal) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' The sort expression is validated even though every row returned shares the one key;
            ' an invalid expression still fails before the connection opens.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The key is bound after the text, including the ORDER BY, has been built.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dtTable = New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function

#End Region


#Region "GetDataSet Methods"

    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn".
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        ' Assigned inside the Try; a failure never reaches the Return.
        Dim dsRecords As DataSet

        Try
            ' The whole table, unfiltered and unsorted, loaded into a DataSet instead of a bare
            ' DataTable.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        ' A new, empty DataSet per call, owned by the caller afterwards.
                        dsRecords = New DataSet()
                        ' Fill with a table name creates a DataTable called "eaMobileInvCheckIn"
                        ' inside the set, so callers can reach the rows through
                        ' Tables("eaMobileInvCheckIn") as well as Tables(0).
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' The caller receives the set and is responsible for disposing it.
        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated/sorted dataset from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The sort expression is checked and rewritten by CheckOrderBy before it is joined to
            ' the SELECT.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' The set's single table receives the rows in the validated order.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strSQL As String
        ' Equality conditions derived from the caller's parameter names.
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Each parameter name, stripped of '@', must name one of the table's columns.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' AND joins the conditions; with none, the whole table is loaded into the set.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The caller's parameter objects are bound by name to the placeholders.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' The filtered rows land in a table named "eaMobileInvCheckIn" inside the
                        ' new set.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions, one per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated ORDER BY is appended last, after any WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' The set's table holds the filtered rows in the requested order.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using a like comparison for string data.
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE patterns inside the set-returning query.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types compare with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' All matching rows go into the set's "eaMobileInvCheckIn" table.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn" using a like comparison for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values use LIKE, so wildcards in the value widen the match.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Dates, numbers and null values use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort is validated and appended after the conditions.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' The set's table receives the matching rows in the validated order.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn", using the primary key provided. 
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataSet(ByVal decMobileInvCheckInID As Decimal) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' Filters on the key, producing a set whose table holds the matching rows or none.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The Decimal key is bound with an inferred Decimal SQL type.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' With no matching row the set still contains an "eaMobileInvCheckIn"
                        ' table, with its columns and no rows.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated/sorted dataset from the table "eaMobileInvCheckIn", using the primary key provided. 
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal decMobileInvCheckInID As Decimal) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The order text passes through CheckOrderBy even though the rows share one key.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "WHERE [MobileInvCheckInID] = @MobileInvCheckInID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The key parameter is bound after the ORDER BY text has been validated.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a single record as a populated dataset from table "eaMobileInvCheckIn" using the primary key provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetRecord( _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The same query and result shape as GetDataSet with a key; only the error prefix,
            ' GetRecord, differs.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]" & _
                         " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' AddWithValue types the key from the Decimal argument.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        ' The record, if present, lands in the set's "eaMobileInvCheckIn" table.
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures carry the GetRecord prefix, which tells them apart from GetDataSet errors.
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn".
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecord( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions, as in GetDataSet with parameters.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' With no parameters there is no WHERE and the set receives every row.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The caller's parameter objects supply the filter values.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both name-check and server errors are wrapped under the GetRecord prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using like comparisons for string data.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecordLike( _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement.
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE comparisons, so the caller's wildcards apply.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Every other value type is compared with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The patterns travel only as parameter values, never inside the statement
                    ' text.
                    cmdToExecute.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                        dsRecords = New DataSet()
                        sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                    End Using
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message uses the GetRecord prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function

#End Region


#Region "GetDataRow Methods Using Active Connection"

    ''' <summary>
    ''' Return a populated datarow from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection _
        ) As DataRow
        ' Return the first record as a populated datarow from the database
        '
        Dim strSQL As String
        ' Nothing unless at least one row is returned.
        Dim drRecord As DataRow = Nothing

        Try
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' There is no Open call here: Fill opens scConnection itself if it is closed and
            ' closes it again afterwards, while an already open connection is left open. A
            ' connection with a pending transaction needs the overload that takes stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        ' Reads the whole table to keep only its first row.
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The first row in an order no clause fixes.
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' The caller's connection is returned in the open or closed state it had before the call.
        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataRow
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' One equality condition per parameter, run on the caller's connection.
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' "@MobileInvCheckInAssetNo" becomes "[MobileInvCheckInAssetNo] =
                    ' @MobileInvCheckInAssetNo".
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' With no parameters the first row of the whole table is returned.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Fill manages the open state of scConnection, so it may arrive open or closed.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are bound by name to the placeholders.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first of possibly several matches is returned.
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRowLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataRow
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values are compared with LIKE, so the caller can pass patterns such
                    ' as "A%".
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Non-string values use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameter objects are attached after the text is complete.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' The first LIKE match is returned, or Nothing when none exists.
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return a datarow from the table "eaMobileInvCheckIn" using the active database connection provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataRow
        Dim strSQL As String
        Dim drRecord As DataRow = Nothing

        Try
            ' Filters on the key over the caller's connection.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' The caller's connection may be open or closed; Fill restores its prior state.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key parameter's SQL type is inferred from the Decimal value.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' A missing key leaves the table empty and the method returns Nothing.
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function

#End Region


#Region "GetDataTable Methods Using Active Connection"

    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection _
        ) As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        ' Assigned inside the Try before the normal Return.
        Dim dtTable As DataTable

        Try
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' The caller's connection is used without a transaction; Fill opens it if closed and
            ' closes it again.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    ' The returned table is named "eaMobileInvCheckIn" and owned by the caller.
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' An empty database table gives a table with six columns and no rows.
        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection _
        ) As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' CheckOrderBy validates the order text before the command is created.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' Fill leaves scConnection in the open or closed state it had on entry.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    ' The rows arrive in the validated order.
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions built from parameter names stripped of '@'.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Conditions joined with AND; none means the whole table.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Runs on the caller's connection without a transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects become this command's parameters.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more ordered fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' One equality condition per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort follows the WHERE clause, as SQL requires.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' Parameters are bound after both clauses are built.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE patterns.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameters supply the patterns and values.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more ordered fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values use LIKE, so wildcards decide the breadth of the match.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other types keep plain equality.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated ORDER BY is appended after the conditions.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' Bound by name; the order of the caller's parameters does not matter.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn" using the active database connection provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' Filters on the key over the caller's connection, returning a table rather than a
            ' row.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The Decimal key is bound with an inferred Decimal type.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn" using the active database connection provided and primary key provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' The order text is validated even though the filter selects one key.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is bound after the full text, including the ORDER BY, is built.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function

#End Region


#Region "GetDataSet Methods Using Active Connection"

    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection _
        ) As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The whole table loaded into a DataSet over the caller's connection.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' No transaction is attached; a connection with a pending transaction needs the
            ' transactional overload.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    ' The set's table is named "eaMobileInvCheckIn".
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated/sorted dataset from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection _
        ) As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The order text passes through CheckOrderBy before the SELECT is sent.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' Fill opens a closed scConnection for the read and closes it again afterwards.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions for the set-returning filtered read.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' With no parameters the set receives every row.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are bound to the placeholders by name.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    ' Matching rows go into the set's "eaMobileInvCheckIn" table.
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' One equality condition per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort is appended after the WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' Parameters are attached after the text is complete.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values use LIKE, so patterns such as "%1" match values ending in 1.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Non-string values compare with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The patterns travel as parameter values.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values become LIKE comparisons.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated sort follows the conditions.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameters are bound by name.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' Filters on the key over the caller's connection.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key's SQL type is inferred from the Decimal argument.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated/sorted dataset from the table "eaMobileInvCheckIn" using the active database connection provided and primary key provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The sort text is validated even for a single-key filter.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is bound after the ORDER BY has been validated.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a single record as a populated dataset from table "eaMobileInvCheckIn" using the active database connection provided and the primary key provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetRecord( _
        ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The same query as GetDataSet with a connection and key; only the error prefix
            ' differs.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]" & _
                         " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Fill restores scConnection's prior open or closed state.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions, as in the other filtered reads.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' No parameters means the set receives the whole table.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameters supply the filter values.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection provided and using like comparisons for string data.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecordLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE patterns.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameter objects are attached after the text is built.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function

#End Region


#Region "GetDataRow Methods Using Active Connection and Transaction"

    ''' <summary>
    ''' Return a populated datarow from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
        ) As DataRow
        ' Return the first record as a populated datarow from the database
        '
        Dim strSQL As String
        ' Nothing unless the query returns a row.
        Dim drRecord As DataRow = Nothing

        Try
            ' The whole table, read inside the caller's transaction.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' The read runs inside stTransaction, so it sees rows this transaction has inserted or
            ' changed but not yet committed, such as a key just returned by the transactional
            ' Insert.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        ' Fill uses the command's transaction; stTransaction must belong to
                        ' scConnection and still be pending.
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first row, in an order no clause fixes, is kept.
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataRow
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions evaluated inside the caller's transaction.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Without parameters the first row of the whole table is returned.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Enlisting the transaction is required while it is pending on scConnection; without
            ' it SqlClient refuses the command.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's parameters are bound by name.
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datarow from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataRowLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataRow
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim drRecord As DataRow = Nothing

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values use LIKE inside the transaction's view of the table.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types compare with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The command carries stTransaction, so uncommitted changes of the same transaction
            ' are visible to the patterns.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function
    ''' <summary>
    ''' Return a datarow from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataRow
        Dim strSQL As String
        Dim drRecord As DataRow = Nothing

        Try
            ' Looks up the key within the caller's transaction, so a row inserted earlier in it is
            ' found before commit.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' The command is enlisted in stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The Decimal key is bound with an inferred type.
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    Using dtTable As New DataTable("eaMobileInvCheckIn")
                        sdaDataAdapter.Fill(dtTable)
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataRow: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drRecord
    End Function

#End Region


#Region "GetDataTable Methods Using Active Connection and Transaction"

    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
        ) As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' The whole table, read through the caller's transaction.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' Enlisted in stTransaction, so the table includes this transaction's pending changes.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    ' An empty result still gives a table with six columns.
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
        ) As DataTable
        ' Return multiple records as a populated datatable from the database
        '
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' The sort text is validated before the transactional command is created.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The rows arrive in the validated order as seen by the transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions built from the parameter names.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' With no conditions the whole table is loaded.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more ordered fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' One equality condition per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort follows the WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' Runs inside stTransaction, which must still be pending.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE patterns.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The LIKE read is enlisted in the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return one or more ordered fields as a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataTableLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataTable
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dtTable As DataTable

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values use LIKE.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Non-string values use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated ORDER BY comes last.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' The command is enlisted in stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' Filters on the key inside the caller's transaction.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Enlisted in the transaction, so an uncommitted row with this key is visible.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function
    ''' <summary>
    ''' Return a populated/sorted datatable from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and primary key provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataTableSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataTable
        Dim strSQL As String
        Dim dtTable As DataTable

        Try
            ' The sort text is validated even for a single-key filter.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The transactional command is created only after validation succeeds.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dtTable = New DataTable("eaMobileInvCheckIn")
                    sdaDataAdapter.Fill(dtTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataTable: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dtTable
    End Function

#End Region


#Region "GetDataSet Methods Using Active Connection and Transaction"

    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
        ) As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The whole table, loaded into a DataSet through the caller's transaction.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            ' Enlisted in stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    ' The set's table is named "eaMobileInvCheckIn".
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated/sorted dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
        ) As DataSet
        ' Return multiple records as a populated dataset from the database
        '
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The order text is checked before the SELECT is sent.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                    "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The read runs inside the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions, one per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' No parameters means the whole table goes into the set.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Enlisted in stTransaction, which must belong to scConnection.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' One equality condition per parameter.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort follows the conditions.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' The command carries the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE comparisons.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types compare with '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated/sorted fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and using like comparisons for string data.
    ''' </summary>
    ''' <param name="strOrderBy"></param>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetDataSetLikeSort( _
            ByVal strOrderBy As String, _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Text values use LIKE patterns.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The validated sort is appended after the WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            ' The read runs inside stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and primary key provided.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' Filters on the key inside the caller's transaction.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn] " & _
                        "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Enlisted in stTransaction, so a pending insert with this key is visible.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetDataSet: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return a single record as a populated dataset from table "eaMobileInvCheckIn" using the active database connection and database transaction provided and the primary key provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Function GetRecord( _
        ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        ) As DataSet
        Dim strSQL As String
        Dim dsRecords As DataSet

        Try
            ' The same query as the transactional GetDataSet with a key; only the error prefix
            ' differs.
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]" & _
                         " WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' Enlisted in the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' Equality conditions built from the parameter names.
                    lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' With no parameters every row goes into the set.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Enlisted in stTransaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function
    ''' <summary>
    ''' Return one or more populated fields as a populated dataset from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided.
    ''' <remarks>This function is good for batch processing records in table "eaMobileInvCheckIn"
    ''' but has a slight performance hit for loading records in the UI.</remarks>
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="aspParams"></param>
    Friend Shared Function GetRecordLike( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As DataSet
        Dim strSQL As String
        Dim lstWhere As New List(Of String)
        Dim dsRecords As DataSet

        Try
            '
            ' Piece together our SQL select statement
            '
            strSQL = "SELECT [MobileInvCheckInID], " & _
                        "[MobileInvCheckInAssetNo], " & _
                        "[MobileInvCheckInScannedDate], " & _
                        "[MobileInvCheckInQty], " & _
                        "[MobileInvCheckInSite], " & _
                        "[MobileInvCheckInLocation] " & _
                    "FROM [eaMobileInvCheckIn]"

            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    ' String values become LIKE patterns.
                    If TypeOf spCurrent.Value Is String Then
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurrent.ParameterName)
                    Else
                        ' Other value types use '='.
                        lstWhere.Add("[" & spCurrent.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurrent.ParameterName)
                    End If
                End If
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The command carries the caller's transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(cmdToExecute)
                    dsRecords = New DataSet()
                    sdaDataAdapter.Fill(dsRecords, "eaMobileInvCheckIn")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaMobileInvCheckIn.GetRecord: Error retrieving data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return dsRecords
    End Function

#End Region


#Region "Delete Methods"

    ''' <summary>
    ''' Delete a record from the table "eaMobileInvCheckIn" given the relevant primary key.
    ''' </summary>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Sub Delete(ByVal decMobileInvCheckInID As Decimal)
        Dim strSQL As String

        Try
            ' Deletes by key alone; an ID with no row deletes nothing and raises no error.
            strSQL = "DELETE FROM [eaMobileInvCheckIn] WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' A private connection, so the delete commits on its own and cannot join a caller's
            ' transaction.
            Using cnConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnConnection.Open()

                Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnConnection)
                    ' The key's SQL type is inferred from the Decimal argument.
                    cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                    ' The deleted-row count is discarded, so a missing key cannot be told apart
                    ' from a successful delete.
                    cmdToExecute.ExecuteNonQuery()
                End Using

                cnConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures, such as the server refusing the delete, come back wrapped under the Delete
            ' prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.Delete: Error deleting data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete a record from the table "eaMobileInvCheckIn" using the active database connection provided and the relevant primary key.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Sub Delete( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal decMobileInvCheckInID As Decimal _
        )
        Dim strSQL As String

        Try
            ' The same key-only delete, run on the caller's connection.
            strSQL = "DELETE FROM [eaMobileInvCheckIn] WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' scConnection must already be open, because ExecuteNonQuery does not open it, and
            ' must have no pending transaction.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                ' The row count is discarded and the connection stays open.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection is left open after a wrapped failure.
            Throw New ApplicationException("clseaMobileInvCheckIn.Delete: Error deleting data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete a record from the table "eaMobileInvCheckIn" using the active database connection and database transaction provided and the relevant primary key.
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="decMobileInvCheckInID"></param>
    Friend Shared Sub Delete( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal decMobileInvCheckInID As Decimal _
        )
        Dim strSQL As String

        Try
            ' The key-only delete, enlisted in the caller's transaction.
            strSQL = "DELETE FROM [eaMobileInvCheckIn] WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

            ' The row is removed only if the caller later commits; a rollback restores it.
            Using cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmdToExecute.Parameters.AddWithValue("@MobileInvCheckInID", decMobileInvCheckInID)
                ' No commit or rollback happens here.
                cmdToExecute.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction remains pending after a failure, for the caller to resolve.
            Throw New ApplicationException("clseaMobileInvCheckIn.Delete: Error deleting data from table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try
    End Sub

#End Region


#Region "GetDataSourceFromTable Methods"

    ''' <summary>
    ''' Returns a single record as a populated datarow from a datatable of data from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="dtTable">A datatable</param>
    ''' <param name="aspParams">Parameters in the form "@ParamName" to filter the table by</param>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Collects filter terms in DataTable expression syntax, which differs from SQL: bare
        ' column names and literal values instead of placeholders.
        Dim lstWhere As New List(Of String)
        Dim drFoundRows() As DataRow
        Dim drSource As DataRow

        ' Works entirely in memory on dtTable; no connection is used.
        Try
            ' Each parameter becomes one term, with the literal format chosen by the runtime type
            ' of its value.
            For Each spCurrent In aspParams
                ' A name without '@' is rejected, and the catch below rewraps the message under
                ' the LookupDataRowFromTable prefix.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    If TypeOf spCurrent.Value Is String Then
                        ' Single quotes inside a text value are doubled for the expression syntax,
                        ' so an asset number "A'1" gives "MobileInvCheckInAssetNo = 'A''1'";
                        ' Substring(1) drops the first character, the '@'.
                        lstWhere.Add(spCurrent.ParameterName.Substring(1) & " = '" & CType(spCurrent.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf spCurrent.Value Is Boolean Then
                        ' Concatenating a Boolean gives "True" or "False", so the term reads like
                        ' "Flag = 'True'", which the expression engine compares against a Boolean
                        ' column.
                        lstWhere.Add(spCurrent.ParameterName.Substring(1) & " = '" & CBool(spCurrent.Value) & "'")
                    ElseIf TypeOf spCurrent.Value Is Date Then
                        ' A Date is written between '#' marks using the invariant culture's
                        ' format, so the literal has month-before-day order whatever the machine
                        ' culture is.
                        lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spCurrent.ParameterName.Substring(1) & " = #{0}#", spCurrent.Value))
                    ElseIf IsNumeric(spCurrent.Value) Then
                        ' Numbers are formatted with the invariant culture, so the decimal
                        ' separator is '.' on every machine; a quantity of 2.5 gives
                        ' "MobileInvCheckInQty = 2.5".
                        lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spCurrent.ParameterName.Substring(1) & " = {0}", spCurrent.Value))
                    Else
                        ' Any other value type cannot be turned into a literal here and raises an
                        ' error naming the type and the field.
                        Throw New ApplicationException("Cannot select by data type '" & spCurrent.Value.GetType.ToString & "' on field [" & spCurrent.ParameterName.Substring(1) & "]")
                    End If
                End If
            Next

            ' Terms are joined with AND; with no parameters the filter is empty and Select returns
            ' every row.
            drFoundRows = dtTable.Select(Join(lstWhere.ToArray, " AND "))
            ' An empty match gives Nothing rather than an error.
            If drFoundRows Is Nothing OrElse drFoundRows.Length = 0 Then
                drSource = Nothing
            Else
                ' The first match in the table's row order is returned; it is the same DataRow
                ' object from dtTable, not a copy, so changes to it change the caller's table.
                drSource = drFoundRows(0)
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Filter errors, including a column name dtTable does not have, are wrapped under the
            ' LookupDataRowFromTable prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.LookupDataRowFromTable: Error filtering data in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        Return drSource
    End Function
    ''' <summary>
    ''' Returns one or more records as a populated datatable from a datatable of data from the table "eaMobileInvCheckIn".
    ''' </summary>
    ''' <param name="dtTable">A datatable</param>
    ''' <param name="aspParams">Parameters in the form "@ParamName" to filter the table by</param>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim lstWhere As New List(Of String)
        Dim drFoundRows() As DataRow
        Dim drSource As DataRow
        Dim dtTableReturn As DataTable

        Try
            ' Clone copies the columns and constraints of dtTable without any rows, giving an
            ' empty table with the same shape to fill.
            dtTableReturn = dtTable.Clone()

            ' Terms are built exactly as in LookupDataRowFromTable.
            For Each spCurrent In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                Else
                    If TypeOf spCurrent.Value Is String Then
                        ' Quotes in text values are doubled for the expression syntax.
                        lstWhere.Add(spCurrent.ParameterName.Substring(1) & " = '" & CType(spCurrent.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf spCurrent.Value Is Boolean Then
                        ' Booleans are compared as quoted 'True' or 'False'.
                        lstWhere.Add(spCurrent.ParameterName.Substring(1) & " = '" & CBool(spCurrent.Value) & "'")
                    ElseIf TypeOf spCurrent.Value Is Date Then
                        ' Dates use '#' delimiters and invariant formatting.
                        lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spCurrent.ParameterName.Substring(1) & " = #{0}#", spCurrent.Value))
                    ElseIf IsNumeric(spCurrent.Value) Then
                        ' Numbers use the invariant '.' decimal separator.
                        lstWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spCurrent.ParameterName.Substring(1) & " = {0}", spCurrent.Value))
                    Else
                        ' Unsupported value types stop the lookup with an error naming the field.
                        Throw New ApplicationException("Cannot select by data type '" & spCurrent.Value.GetType.ToString & "' on field [" & spCurrent.ParameterName.Substring(1) & "]")
                    End If
                End If
            Next

            ' Without parameters every row of dtTable matches.
            drFoundRows = dtTable.Select(Join(lstWhere.ToArray, " AND "))

            If Not drFoundRows Is Nothing Then
                ' ImportRow copies each match, values and row state included, into the new table,
                ' so dtTable itself is not altered.
                For Each drSource In drFoundRows
                    dtTableReturn.ImportRow(drSource)
                Next
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are wrapped under the LookupDataTableFromTable prefix.
            Throw New ApplicationException("clseaMobileInvCheckIn.LookupDataTableFromTable: Error filtering data in table ""eaMobileInvCheckIn"": " & ex.Message, ex)
        End Try

        ' A filter with no matches returns the cloned, empty table rather than Nothing.
        Return dtTableReturn
    End Function

#End Region


#Region "Sort Helpers"

    ''' <summary>
    ''' Returns the sort expression rebuilt from the columns of the table "eaMobileInvCheckIn", each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">Comma separated column names</param>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The only column names allowed in the ORDER BY; each accepted term is rewritten in the
        ' spelling listed here, so no caller text except ASC or DESC reaches the SQL.
        Dim astrColumns() As String = {"MobileInvCheckInID", "MobileInvCheckInAssetNo", "MobileInvCheckInScannedDate", "MobileInvCheckInQty", "MobileInvCheckInSite", "MobileInvCheckInLocation"}
        ' Collects the rewritten terms in the caller's order.
        Dim lstTerms As New List(Of String)

        ' A Nothing argument becomes an empty string, which splits into one empty term and is
        ' rejected below; otherwise the text is split at commas into terms.
        For Each strTerm As String In If(strOrderBy, String.Empty).Split(","c)
            ' Each term is split on spaces, tabs and line breaks with empty pieces dropped, so "
            ' MobileInvCheckInQty   desc " gives two parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term is rejected when it is empty, as with a trailing comma in
            ' "MobileInvCheckInQty,", when it has more than two words, or when its second word is
            ' neither ASC nor DESC in any letter case.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 OrElse _
                    (astrParts.Length = 2 AndAlso Not astrParts(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) AndAlso Not astrParts(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)) Then
                ' Thrown without a prefix of its own; the calling method's catch adds its prefix.
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' One pair of surrounding brackets is removed, so "[MobileInvCheckInQty]" becomes
            ' "MobileInvCheckInQty"; "[]" is too short to be stripped and fails the lookup below.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If

            ' The match ignores letter case and yields the canonical name, so
            ' "mobileinvcheckinsite" becomes "MobileInvCheckInSite".
            Dim strMatch As String = Array.Find(astrColumns, Function(strName) strName.Equals(strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                ' The message shows the column word as the caller wrote it.
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If

            ' Each term is rebuilt as the bracketed canonical name plus an upper-cased direction,
            ' so "mobileinvcheckinqty desc" gives "[MobileInvCheckInQty] DESC".
            lstTerms.Add("[" & strMatch & "]" & If(astrParts.Length = 2, " " & astrParts(1).ToUpperInvariant(), String.Empty))
        Next

        ' Terms are joined with ", ", so "mobileinvcheckinsite, [MobileInvCheckInScannedDate]
        ' desc" returns "[MobileInvCheckInSite], [MobileInvCheckInScannedDate] DESC".
        Return String.Join(", ", lstTerms.ToArray)
    End Function

#End Region

End Class
