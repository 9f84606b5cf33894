' Reads and writes the iTax table (columns TaxID and TaxAmount) through shared functions that each
' build one parameterised SQL statement and run it with ADO.NET. Most operations come in three
' forms: one opens and closes its own connection from gConnectionString, one runs on a caller's
' connection, and one also enlists the caller's SqlTransaction so several calls commit or roll
' back together. Filter overloads turn each SqlParameter name into a column test joined by AND,
' and Sort overloads vet their ORDER BY text through CheckOrderBy. Except CheckOrderBy, each
' method passes ThreadAbortException through and wraps other failures in ApplicationException. The
' Lookup functions filter an in-memory DataTable.
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports System.Drawing
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports ZenlaRixBusinessFramework
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Globalization
Imports Valtatia

''' <summary>
''' Class for table "iTax"
''' </summary>
Friend NotInheritable Class clsiTax

#Region " Insert - Overloaded "

    ''' Inserts new row to table 'iTax' and returns its identity
    Friend Shared Function Insert(ByVal decTaxAmount As Decimal) As Long
        ' The new key lives in a local declared outside the Try so its value outlasts both Using
        ' blocks and the closed connection; the Return at the end is reached only when every step
        ' inside succeeded.
        Dim lngNewID As Long
        Try
            ' Only TaxAmount is listed, so the server assigns TaxID itself; the amount is sent as
            ' a typed parameter rather than being pasted into the SQL text.
            Dim strSQL As String = "INSERT INTO [iTax] ([TaxAmount]) VALUES (" & _
                    "@TaxAmount)"
            ' A new connection is made from gConnectionString for this one call and is disposed at
            ' End Using even when a later line throws, so nothing stays open after a failure.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The amount is bound as SqlDbType.Money, which holds four decimal places, so a
                ' Decimal of 12.5 is stored as 12.5000; ExecuteNonQuery then runs the insert on
                ' the open connection.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' insert values to parameters
                    scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                    ' execute command
                    scCommand.ExecuteNonQuery()
                End Using
                ' get back just-inserted id
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                    ' A second command on the same open connection asks for @@Identity, the last
                    ' identity value generated in this session, which is the TaxID just created;
                    ' SQL Server returns it as a numeric, so CLng narrows it to Long. The read has
                    ' to come after the insert and before the connection closes, because the value
                    ' belongs to that session.
                    lngNewID = CLng(scCommand.ExecuteScalar())
                End Using
                ' Close ends the session on the normal path; if an earlier line throws, disposing
                ' the connection at End Using closes it instead.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched so they are not disguised as data errors; the
            ' runtime would raise them again after the handler in any case.
            Throw
        Catch ex As Exception
            ' Every other failure, from opening the connection to the identity read, becomes an
            ' ApplicationException whose message starts with the method and table names and whose
            ' InnerException keeps the original error.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
        ' Reached only on success, so callers get the identity read back from the server and never
        ' the Long default of zero.
        Return lngNewID
    End Function

    ''' Inserts new row with given id to table 'iTax'
    Friend Shared Sub Insert(ByVal lngTaxID As Long, ByVal decTaxAmount As Decimal)
        ' Stores the row under a TaxID chosen by the caller instead of a generated one, so nothing
        ' needs to be returned.
        Try
            ' All three statements travel as one batch on one session: SQL Server accepts an
            ' explicit value in an identity column only while IDENTITY_INSERT is on for that
            ' table, so the setting is switched on just for this insert and off again straight
            ' after. Insert(42, 9.99D) stores a row whose TaxID is exactly 42.
            Dim strSQL As String = "SET IDENTITY_INSERT [iTax] ON; INSERT INTO [iTax] ([TaxID], [TaxAmount]) VALUES (" & _
                    "@TaxID, @TaxAmount); SET IDENTITY_INSERT [iTax] OFF"
            ' The connection is opened and disposed by this method, so the IDENTITY_INSERT switch
            ' is issued in a session that exists only for this call.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' insert values to parameters
                    scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                    scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                    ' execute command
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closed on the normal path; a failure earlier leaves the closing to End Using.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, exactly as in the generated-key overload.
            Throw
        Catch ex As Exception
            ' The message carries the Insert prefix shared by all six insert overloads; the inner
            ' exception tells which statement of the batch failed.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Inserts new row to table 'iTax' and returns its identity
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal decTaxAmount As Decimal) As Long
        ' Runs on the caller's connection, which must already be open because ExecuteNonQuery does
        ' not open it; this method neither opens nor closes it, leaving its lifetime with the
        ' caller.
        Try
            ' Same generated-key insert as the standalone overload; only the source of the
            ' connection differs.
            Dim strSQL As String = "INSERT INTO [iTax] ([TaxAmount]) VALUES (" & _
                    "@TaxAmount)"
            ' The command is disposed at End Using, but the connection it borrowed stays in
            ' whatever state the caller gave it.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
            ' get back just-inserted id
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' Returning from inside the Using still disposes the command first. Because the
                ' caller's connection is the session, @@Identity reports the identity created by
                ' the insert just above, as nothing else runs on that connection in between within
                ' this method.
                Return CLng(scCommand.ExecuteScalar())
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are so callers can tell them from database
            ' errors.
            Throw
        Catch ex As Exception
            ' Other failures are wrapped like the standalone overload; the caller's connection is
            ' not closed here, so deciding what to do with it stays with the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
    End Function

    ''' Inserts new row with given id to table 'iTax'
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long, _
        ByVal decTaxAmount As Decimal)
        ' Stores the caller's TaxID on the caller's open connection and returns nothing.
        Try
            ' Unlike the standalone overload, this statement does not switch IDENTITY_INSERT, so
            ' if TaxID is an identity column the caller must already have turned that setting on
            ' for [iTax] on this connection, otherwise SQL Server refuses the explicit key.
            Dim strSQL As String = "INSERT INTO [iTax] ([TaxID], [TaxAmount]) VALUES (" & _
                    "@TaxID, @TaxAmount)"
            ' The command has no transaction; if the caller's connection has a local transaction
            ' pending, SqlCommand refuses to run, and the overload taking stTransaction is needed
            ' instead.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' BigInt for the key and Money for the amount mirror the types used by the other
                ' write methods in this class.
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are passed on unwrapped.
            Throw
        Catch ex As Exception
            ' Wrapped with the Insert prefix; the connection is left open for the caller to
            ' handle.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Inserts new row to table 'iTax' and returns its identity
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, ByVal decTaxAmount As Decimal) As Long
        ' Both commands below join stTransaction, so the new row is committed or rolled back
        ' together with the rest of the caller's work; scConnection must be the open connection on
        ' which that transaction was begun.
        Try
            Dim strSQL As String = "INSERT INTO [iTax] ([TaxAmount]) VALUES (" & _
                    "@TaxAmount)"
            ' Passing the transaction to the constructor is required: on a connection with a
            ' pending local transaction, SqlCommand throws if its Transaction is left unset.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
            ' get back just-inserted id
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity read shares the transaction and session with the insert, so it
                ' reports the key of the row just written even before the caller commits.
                Return CLng(scCommand.ExecuteScalar())
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' A failure is wrapped but the transaction is neither committed nor rolled back here;
            ' that decision stays with the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
    End Function

    ''' Inserts new row with given id to table 'iTax'
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngTaxID As Long, ByVal decTaxAmount As Decimal)
        ' Explicit-key insert that runs inside the caller's transaction.
        Try
            ' As in the connection overload, no IDENTITY_INSERT switch is issued here, so an
            ' explicit value for an identity TaxID needs that setting already on in this session
            ' before the call.
            Dim strSQL As String = "INSERT INTO [iTax] ([TaxID], [TaxAmount]) VALUES (" & _
                    "@TaxID, @TaxAmount)"
            ' The transaction is attached at construction so the command may run on a connection
            ' that has a local transaction pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' The amount is bound as Money, matching the generated-key overloads.
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wrapped with the Insert prefix; commit or rollback is left to the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Insert: Error inserting record to table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Update - Overloaded "

    ''' Updates row in table 'iTax' specified by primary key
    Friend Shared Sub Update(ByVal lngTaxID As Long, ByVal decTaxAmount As Decimal)
        ' Overwrites TaxAmount of the row whose TaxID matches; this overload never changes the key
        ' itself.
        Try
            ' When no row has that TaxID the UPDATE affects zero rows; the count from
            ' ExecuteNonQuery is not checked, so the call still returns normally and the caller is
            ' not told about the miss.
            Dim strSQL As String = "UPDATE [iTax] SET " & _
                    "[TaxAmount] = @TaxAmount WHERE [TaxID] = @TaxID"
            ' A private connection from gConnectionString is opened for this one statement and
            ' disposed at End Using.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' insert values to parameters
                    scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                    ' The amount is bound as Money with four decimal places, the same type every
                    ' insert in this class uses.
                    scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                    ' execute command
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closed on the normal path; End Using closes it if a line above throws.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' The Update prefix lets callers tell update failures from insert or select failures
            ' by message text as well as by the inner exception.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Update row in table 'iTax' and fields specified in parameters with new data in row specified by parameters
    Friend Shared Sub Update(ByVal lngTaxID As Long, ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Holds one "[column] = @param" fragment per caller parameter; it is filled before any
        ' connection is opened, so a badly named parameter fails without touching the database.
        Dim lstSQLComponents As New List(Of String)
        Try
            ' Each parameter name doubles as a column name: "@TaxAmount" produces "[TaxAmount] =
            ' @TaxAmount", so the caller chooses which columns to set simply by which parameters
            ' it passes.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The leading '@' is mandatory because the same text serves as the SQL variable
                ' and, once stripped, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes only leading '@' characters; the bracketed remainder must name
                ' a real column of [iTax] or the server rejects the statement.
                lstSQLComponents.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Fragments are separated by commas, so passing @TaxAmount alone gives "UPDATE [iTax]
            ' SET [TaxAmount] = @TaxAmount WHERE [TaxID] = @TaxID". With no parameters the SET
            ' list is empty, the server rejects the syntax, and the error comes back as the
            ' ApplicationException below.
            Dim strSQL As String = "UPDATE [iTax] SET " & String.Join(", ", lstSQLComponents.ToArray()) & " WHERE [TaxID] = @TaxID"
            ' The connection is opened only after the SQL text is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set UPDATE parameters
                    scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                    ' AddRange attaches the caller's own SqlParameter objects, and ADO.NET lets a
                    ' parameter sit in only one command's collection, so each call needs parameter
                    ' objects not already added to another command.
                    scCommand.Parameters.AddRange(aspParams)
                    ' execute command
                    scCommand.ExecuteNonQuery()
                End Using
                ' Normal-path close; End Using covers the failure path.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' A bad parameter name, an unknown column or an empty SET list all end up here with
            ' the Update prefix.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Updates row in table 'iTax' specified by primary key
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long, _
        ByVal decTaxAmount As Decimal)
        ' Works on the caller's connection, which must be open because ExecuteNonQuery does not
        ' open it; nothing here opens or closes it.
        Try
            ' A TaxID with no matching row changes nothing and raises no error, because the
            ' affected-row count is ignored.
            Dim strSQL As String = "UPDATE [iTax] SET " & _
                    "[TaxAmount] = @TaxAmount WHERE [TaxID] = @TaxID"
            ' No transaction is attached, so this overload cannot run on a connection that has a
            ' local transaction pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' TaxAmount is bound as Money, matching the other write methods.
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wrapped with the Update prefix; the connection is left to the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Update row in table 'iTax' and fields specified in parameters with new data in row specified by parameters
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long, ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Collects the SET fragments before any command is built, so name errors surface first.
        Dim lstSQLComponents As New List(Of String)
        Try
            ' Each caller parameter turns into one assignment; the order of the parameters is the
            ' order of the assignments.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name lacking the leading '@' aborts the call before SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' "@TaxAmount" becomes "[TaxAmount] = @TaxAmount"; TrimStart strips only the
                ' leading '@'.
                lstSQLComponents.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Only the columns named by parameters change; with none, the empty SET list is
            ' rejected by the server and surfaces as the wrapped exception.
            Dim strSQL As String = "UPDATE [iTax] SET " & String.Join(", ", lstSQLComponents.ToArray()) & " WHERE [TaxID] = @TaxID"
            ' Runs on the caller's connection, which must already be open; it is not closed
            ' afterwards.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set UPDATE parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' The caller's parameter objects move into this command's collection, so they
                ' cannot be reused on another command.
                scCommand.Parameters.AddRange(aspParams)
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' All failures, including the name check above, leave with the Update prefix.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Updates row in table 'iTax' specified by primary key
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal lngTaxID As Long, ByVal decTaxAmount As Decimal)
        ' Runs within the caller's transaction, so the new amount is kept only if the caller
        ' commits; scConnection must be the open connection that owns stTransaction.
        Try
            ' Zero matching rows leave the table unchanged without an error.
            Dim strSQL As String = "UPDATE [iTax] SET " & _
                    "[TaxAmount] = @TaxAmount WHERE [TaxID] = @TaxID"
            ' The transaction is passed at construction so the command is accepted on a connection
            ' with a pending local transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' insert values to parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' Money with four decimal places, as in the other writes.
                scCommand.Parameters.Add("@TaxAmount", SqlDbType.Money).Value = decTaxAmount
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wrapped with the Update prefix; rollback is left to the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Update row in table 'iTax' and fields specified in parameters with new data in row specified by parameters
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long, _
        ByVal ParamArray aspParams As SqlClient.SqlParameter())
        ' Fragment list for the SET clause, built before the command exists.
        Dim lstSQLComponents As New List(Of String)
        Try
            ' One "[column] = @param" assignment per caller parameter, in the order given.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The leading '@' is required so the name can serve both as variable and column.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes the leading '@'; "@TaxAmount" gives "[TaxAmount] =
                ' @TaxAmount".
                lstSQLComponents.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the SET list is empty and the server rejects the statement.
            Dim strSQL As String = "UPDATE [iTax] SET " & String.Join(", ", lstSQLComponents.ToArray()) & " WHERE [TaxID] = @TaxID"
            ' The command joins stTransaction, so the change commits or rolls back with the
            ' caller's other work.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set UPDATE parameters
                scCommand.Parameters.Add("@TaxID", SqlDbType.BigInt).Value = lngTaxID
                ' The caller's parameter objects are attached here and stay owned by this
                ' command's collection.
                scCommand.Parameters.AddRange(aspParams)
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Other failures are wrapped with the Update prefix; the transaction is left open for
            ' the caller to resolve.
            Throw New ApplicationException("" & _
            "clsiTax.Update: Error updating record in table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Select Data Functions "

#Region " Get DataRow - Overloaded "

    ''' Returns first row of data table
    Friend Shared Function GetDataRow() As DataRow
        ' Stays Nothing when the table is empty, which is the only way this overload signals that
        ' there was no row.
        Dim drResult As DataRow = Nothing
        Try
            ' The query has no WHERE and no ORDER BY, so every row is fetched and which one counts
            ' as first is left to the server.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' A private connection from gConnectionString serves this single read.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The adapter runs the SELECT through Fill; the local table receives all rows
                    ' although only the first is kept.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("iTax")
                            sdaAdapter.Fill(dtTable)
                            ' The count check avoids indexing Rows(0) on an empty table, which
                            ' would throw.
                            If dtTable.Rows.Count > 0 Then
                                drResult = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Normal-path close; End Using closes it on failure.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Any read failure is wrapped with the GetDataRow prefix and the original error as
            ' InnerException.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by parameters
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when no row matches the filter.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query; the WHERE clause, if any, is appended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Names without '@' are rejected before the connection opens, since the name
                ' supplies both the column and the variable.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim strips '@' from both ends of the name (the update overloads use TrimStart),
                ' and the rest is bracketed as a column: "@TaxID" gives "[TaxID] = @TaxID".
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means no WHERE at all and the first row of the whole table; otherwise
            ' conditions are ANDed, so @TaxID = 7 with @TaxAmount = 1.5D yields "WHERE [TaxID] =
            ' @TaxID AND [TaxAmount] = @TaxAmount".
            If lstSQLComponents.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, giving the same result as
                ' String.Join used in the update methods.
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The connection opens only once the SQL text is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    ' The caller's parameters are now in this command's collection; a parameter
                    ' can belong to only one command, so fresh objects are needed for each call.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("iTax")
                            sdaAdapter.Fill(dtTable)
                            ' Only the first matching row is kept; further matches are read and
                            ' discarded, and without ORDER BY the choice among them is the
                            ' server's.
                            If dtTable.Rows.Count > 0 Then
                                drResult = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix and the original error kept inside.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by LIKE condition of parameters
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when no row satisfies the pattern and equality tests.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query; the mixed LIKE and equality conditions are appended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without '@' stops the call before the connection opens.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only values of type String switch to LIKE, so wildcards such as % or _ written
                ' in the value take effect: a String "1%" under "@TaxAmount" gives "[TaxAmount]
                ' LIKE @TaxAmount". Without wildcards LIKE compares the whole text, and numbers,
                ' dates or Booleans keep "=".
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values get the same equality test as GetDataRow, so one call can
                    ' mix pattern and exact conditions.
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Conditions are ANDed; with no parameters the whole table is read.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' A private connection is opened after the SQL text is built.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    ' Fill loads every matching row into the local table.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("iTax")
                            sdaAdapter.Fill(dtTable)
                            ' First match only, with the server deciding the order.
                            If dtTable.Rows.Count > 0 Then
                                drResult = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' The message reuses the GetDataRow prefix, so it reads the same as the equality
            ' overload's; the inner exception shows the failing statement.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by primary key
    Friend Shared Function GetDataRow(ByVal lngTaxID As Long) As DataRow
        ' Nothing when no row carries that TaxID.
        Dim drResult As DataRow = Nothing
        Try
            ' Filters on TaxID only; if several rows shared a TaxID, the first one returned would
            ' be kept.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The parameter is added with AddWithValue, which infers BigInt from the Long
                ' argument, the type the write methods set explicitly.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    ' The adapter fills the local table from the keyed query.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("iTax")
                            sdaAdapter.Fill(dtTable)
                            ' Count check prevents indexing an empty table.
                            If dtTable.Rows.Count > 0 Then
                                drResult = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

#End Region

#Region " Get DataTable - Overloaded "

    ''' Returns data table with all data
    Friend Shared Function GetDataTable() As DataTable
        ' Declared outside the Try so it can be returned after the Using blocks; unlike the
        ' DataRow overloads, the table is not in a Using, because it is handed to the caller, who
        ' owns it from then on.
        Dim dtTable As DataTable
        Try
            ' Whole-table read with neither filter nor sort.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' A private connection from gConnectionString serves this call only.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A new table named "iTax" is created for each call, so no two calls share
                        ' a table.
                        dtTable = New DataTable("iTax")
                        ' The table exists before Fill runs, so it is returned even with no rows;
                        ' callers test Rows.Count rather than comparing with Nothing.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                ' Normal-path close; End Using covers failures.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix and the original error kept inside.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with all data with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' Same whole-table read, but ordered by the caller's clause.
        Dim dtTable As DataTable
        Try
            ' CheckOrderBy vets the sort text before it is appended: "TaxAmount DESC" yields "...
            ' FROM [iTax] ORDER BY TaxAmount DESC", while an empty string becomes "ORDER BY
            ' (SELECT NULL)", a constant that keeps the syntax valid without imposing any order.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            ' The sort check runs before the connection opens, so a rejected clause never reaches
            ' the server.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Fresh table per call, named "iTax".
                        dtTable = New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                ' Normal-path close.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' A clause rejected by CheckOrderBy lands here too and is wrapped a second time, so
            ' its text appears after the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with data searched by parameters
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Returned to the caller, who owns it; it is never disposed here.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query; equality conditions from the parameters are appended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name lacking '@' stops the call before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' "@TaxAmount" becomes "[TaxAmount] = @TaxAmount"; Trim strips '@' from both ends
                ' of the name.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters leaves the query unfiltered and returns the whole table; several
            ' parameters are ANDed together.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Connection opened after the SQL text is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    ' The caller's parameters were attached just above and remain in this
                    ' command's collection.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A new "iTax" table receives the matching rows; with no matches it comes
                        ' back empty rather than Nothing.
                        dtTable = New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                ' Normal-path close.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Name errors and server errors alike leave with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with data searched by parameters with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Equality filter plus a checked sort clause.
        Dim dtTable As DataTable
        ' Builds the WHERE clause first and the sort clause after it.
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query that both clauses extend.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The '@' check runs before CheckOrderBy and before the connection opens.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each parameter adds one "[column] = @param" equality test.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Without parameters only the ORDER BY is appended.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY must follow WHERE in SQL, so it is added last: one @TaxID parameter with
            ' "TaxAmount" yields "... WHERE [TaxID] = @TaxID ORDER BY TaxAmount".
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Connection opened once the full statement is known.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dtTable = New DataTable("iTax")
                        ' Rows arrive in the requested order and keep that order in the DataTable.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' A rejected sort clause arrives here wrapped a second time under the GetDataTable
            ' prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with data searched by LIKE condition of parameters
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Caller-owned result table, filled by pattern and equality conditions.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query for the LIKE filter built below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The '@' check precedes any database work.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values turn into LIKE tests, so % and _ in the value act as wildcards.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Values of any other type use plain equality.
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed together; no parameters means the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Private connection for this read.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The table is returned even when no row matched.
                        dtTable = New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix, shared with the equality overloads.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with data searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Pattern filter plus caller's sort clause.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query that the WHERE and ORDER BY extend.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Name check before anything else.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values get LIKE, others "=", as in GetDataTableLike.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Conditions joined by AND; skipped entirely when there are none.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted ORDER BY comes after the WHERE clause: "1%" under "@TaxAmount" with
            ' "TaxID DESC" yields "... WHERE [TaxAmount] LIKE @TaxAmount ORDER BY TaxID DESC".
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Connection opened only after the statement is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dtTable = New DataTable("iTax")
                        ' Rows arrive in the requested order.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Sort-clause rejections also surface here under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by primary key
    Friend Shared Function GetDataTable(ByVal lngTaxID As Long) As DataTable
        ' Caller-owned table holding the rows with the given TaxID.
        Dim dtTable As DataTable
        Try
            ' Keyed query; a TaxID with no row gives an empty table, not Nothing.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' AddWithValue infers BigInt from the Long key.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A new "iTax" table per call.
                        dtTable = New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with all data searched by primary key
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngTaxID As Long) As DataTable
        ' Keyed read with the caller's ordering.
        Dim dtTable As DataTable
        Try
            ' The vetted ORDER BY is appended after the fixed WHERE on TaxID; it only matters if
            ' several rows share the key.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The key is bound with AddWithValue as BigInt.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' Caller-owned result table.
                        dtTable = New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort text and server errors both end up under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

#End Region

#Region " Get DataSet - Overloaded "

    ''' Returns data set with all data in table
    Friend Shared Function GetDataSet() As DataSet
        ' Returned to the caller, who owns it; never disposed here.
        Dim dsData As DataSet
        Try
            ' Whole-table read, no filter or sort.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' A private connection from gConnectionString serves this read.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A new DataSet per call, so callers never share one.
                        dsData = New DataSet()
                        ' Fill with a table name creates a DataTable called "iTax" inside the set,
                        ' so callers reach it as Tables("iTax") as well as Tables(0).
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                ' Normal-path close; End Using covers failures.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix and the original error kept inside.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set with all data in table with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        ' Whole-table read into a DataSet, ordered by the caller's clause.
        Dim dsData As DataSet
        Try
            ' CheckOrderBy runs before the connection opens; an empty clause becomes "(SELECT
            ' NULL)", giving no particular order.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' A fresh set per call.
                        dsData = New DataSet()
                        ' The ordered rows land in a table named "iTax".
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort clauses arrive here wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet holding the rows that match every parameter.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query; the equality filter is appended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any database work.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' "@TaxID" becomes "[TaxID] = @TaxID"; the stripped name must be a column of
                ' [iTax].
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means the whole table; several are ANDed.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Connection opened once the SQL text is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    ' The caller's parameter objects are attached to this command and cannot be
                    ' reused on another.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Matching rows go into the "iTax" table of the new set; with none it
                        ' holds an empty table.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Equality filter and caller's sort, returned as a DataSet.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query extended by WHERE and then ORDER BY.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Name check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' WHERE is omitted when there are no parameters.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted sort clause is appended last, after any WHERE.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Connection opened after the statement is complete.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' The ordered rows fill the "iTax" table of the set.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Sort-clause rejections are wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet built from pattern and equality conditions.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query for the mixed filter.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any database work.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values become LIKE tests, so wildcards in them take effect; other types
                ' use "=".
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none means the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Private connection for this read.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Results land in the "iTax" table of a new set.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix shared by all DataSet overloads.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Pattern filter, caller's sort, DataSet result.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query extended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Name check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for strings, "=" for the rest.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE only when at least one condition exists.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY goes after the WHERE clause, vetted by CheckOrderBy.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Connection opened after the SQL text is final.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Rows fill the "iTax" table in the requested order.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected clauses and server errors share the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by primary key
    Friend Shared Function GetDataSet(ByVal lngTaxID As Long) As DataSet
        ' DataSet with the rows having the given TaxID.
        Dim dsData As DataSet
        Try
            ' Keyed query; an unknown key gives a set whose "iTax" table is empty.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The key is added with AddWithValue as BigInt.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' One table named "iTax" inside the new set.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by primary key with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngTaxID As Long) As DataSet
        ' Keyed read into a DataSet with the caller's ordering.
        Dim dsData As DataSet
        Try
            ' The vetted ORDER BY follows the fixed WHERE on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' BigInt key bound by AddWithValue.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Result table named "iTax".
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#Region " Get Record - Overloaded "

    ''' Returns data set with single record searched by primary key
    Friend Shared Function GetRecord(ByVal lngTaxID As Long) As DataSet
        ' Runs the same keyed query as GetDataSet(lngTaxID) and returns the same shape; only the
        ' error prefix differs.
        Dim dsData As DataSet
        Try
            ' Filters on TaxID; an unknown key leaves the "iTax" table empty.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The key is added with AddWithValue as BigInt.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' The set's single table is named "iTax".
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix, letting callers tell this path from GetDataSet by
            ' message.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Same equality filter as GetDataSet with parameters, under the GetRecord name.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query; conditions are appended below.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each parameter adds one "[column] = @param" test.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters reads the whole table, so the result may hold many rows despite the
            ' method's name.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Private connection for this call.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    ' Fill runs the filtered query.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Matching rows go into the "iTax" table.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition with parameters
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Mixed LIKE and equality filter returning a DataSet.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query for the filter.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Name check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings become LIKE tests, so % and _ act as wildcards; other values use "=".
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none means the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Private connection.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' set SELECT and WHERE parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsData = New DataSet()
                        ' Results in the "iTax" table of a new set.
                        sdaAdapter.Fill(dsData, "iTax")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#Region " Get DataRow - Overloaded and Connection "

    ''' Returns first row of data table
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow
        ' Nothing when the table is empty.
        Dim drResult As DataRow = Nothing
        Try
            ' Unfiltered, unsorted query; the first row is whichever the server returns first.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' Runs on the caller's connection; SqlDataAdapter.Fill opens a closed connection for
            ' the read and closes it again, and leaves an open one open.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The adapter is disposed at End Using; the connection is not.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' The count check avoids indexing an empty table.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix; the caller's connection is left as it was.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by parameters
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when no row matches.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query for the equality filter.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any database work.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends; "@TaxID" gives "[TaxID] = @TaxID".
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' ANDed conditions; without parameters the whole table is read.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection, open or closed; Fill restores its state afterwards.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                ' The caller's parameter objects now belong to this command's collection.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' First match only; extra matches are discarded.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by LIKE condition of parameters
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when no row satisfies the filter.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String values switch to LIKE so wildcards in them apply.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types keep plain equality.
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; with no parameters the first row of the whole table comes back.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection; Fill opens it if needed and puts it back as it was.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' Only the first matching row is kept.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataRow prefix, the same text the equality overload uses.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by primary key
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataRow
        ' Nothing when no row has that TaxID.
        Dim drResult As DataRow = Nothing
        Try
            ' Keyed query on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                ' The key was added with AddWithValue as BigInt just above.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' Count check before taking the first row.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

#End Region

#Region " Get DataTable - Overloaded and Connection "

    ''' Returns data table with all data
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable
        ' Caller-owned result; not disposed here.
        Dim dtTable As DataTable
        Try
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' Uses the caller's connection; Fill opens a closed one for the read and closes it
            ' again.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Only the adapter and command are disposed here, never the connection.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' A new "iTax" table per call; it is returned even with no rows.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with all data with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable
        ' Whole-table read ordered by the caller's clause on the caller's connection.
        Dim dtTable As DataTable
        Try
            ' CheckOrderBy runs first, so a rejected clause never reaches the connection.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows keep the requested order in the table.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' A rejected clause is wrapped again under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by parameters
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Caller-owned table of rows matching every parameter.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One "[column] = @param" test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters leaves the query unfiltered.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection; its open or closed state is restored by Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' A new table per call, returned even when empty.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by parameters with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Equality filter and sort on the caller's connection.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each parameter adds an equality test.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY is appended after the WHERE clause, once vetted.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection, state restored by Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows arrive in the requested order.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by LIKE condition of parameters
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Caller-owned table from a LIKE and equality filter.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings get LIKE, so wildcards in the value apply.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with "=".
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none means the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Returned even when no row matched.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Pattern filter with the caller's sort on the caller's connection.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for strings, "=" otherwise.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted ORDER BY is appended after any WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection; Fill restores its state.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows kept in the requested order.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Sort rejections and server errors share the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by primary key
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataTable
        ' Caller-owned table holding rows with the given TaxID.
        Dim dtTable As DataTable
        Try
            ' Keyed query; an unknown key yields an empty table.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Caller's connection, opened by Fill if it was closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' New "iTax" table per call.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by primary key with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataTable
        ' Keyed read with the caller's ordering on the caller's connection.
        Dim dtTable As DataTable
        Try
            ' The vetted ORDER BY follows the fixed WHERE on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection; state restored by Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Result table returned to the caller.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

#End Region

#Region " Get DataSet - Overloaded and Connection "

    ''' Returns data set with all data in table
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet
        ' Caller-owned DataSet.
        Dim dsData As DataSet
        Try
            ' Whole-table read.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' Caller's connection; Fill opens it if closed and closes it again.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' A new set per call.
                    dsData = New DataSet()
                    ' The rows go into a table named "iTax" inside the set.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set with all data in table with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet
        ' Whole-table DataSet ordered by the caller's clause.
        Dim dsData As DataSet
        Try
            ' The clause is vetted before the connection is used.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered rows in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' A rejected clause is wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet of rows matching every parameter.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Each name maps to "[column] = @name".
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' ANDed; none means no WHERE.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection, state restored by Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Equality filter and sort into a DataSet.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted ORDER BY follows any WHERE clause.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered rows in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Sort rejections are wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet from pattern and equality conditions.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings become LIKE tests; wildcards in them apply.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values use "=".
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none reads the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection; Fill restores its state.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Pattern filter plus sort into a DataSet.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for strings, "=" otherwise.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE only when a condition exists.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY appended last, once vetted.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by primary key
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataSet
        ' DataSet holding rows with the given TaxID.
        Dim dsData As DataSet
        Try
            ' Keyed query; an unknown key leaves the table empty.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Caller's connection, opened by Fill if closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' One table named "iTax".
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by primary key with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataSet
        ' Keyed DataSet with the caller's ordering.
        Dim dsData As DataSet
        Try
            ' The vetted ORDER BY follows the fixed WHERE on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID ORDER BY " & CheckOrderBy(strOrderBy)
            ' Caller's connection; state restored by Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#Region " Get Record - Overloaded and Connection "

    ''' Returns data set with single record searched by primary key
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long) As DataSet
        ' Same keyed DataSet as GetDataSet on a connection, under the GetRecord name.
        Dim dsData As DataSet
        Try
            ' Filters on TaxID; an unknown key leaves the table empty.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' One table named "iTax".
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Equality-filtered DataSet under the GetRecord name.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the whole table is returned.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection; Fill restores its state.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition with parameters
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Pattern-filtered DataSet under the GetRecord name.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings use LIKE so wildcards apply; other types use "=".
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none reads everything.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Caller's connection, open or closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#End Region

#Region " Select Data Functions - Transactions "

#Region " Get DataRow - Overloaded and Transaction "

    ''' Returns first row of data table
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow
        ' Nothing when the table is empty.
        Dim drResult As DataRow = Nothing
        Try
            ' Unfiltered, unsorted query; the first row is the server's choice.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' The command joins stTransaction, so it runs on a connection with a pending local
            ' transaction and sees that transaction's own uncommitted changes; scConnection must
            ' be the connection the transaction belongs to.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter disposed at End Using; connection and transaction stay with the caller.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' Count check prevents indexing an empty table.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix; the transaction is not rolled back here.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by parameters
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when no row matches.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            ' Base query for the equality filter.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any database work.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' "@TaxID" becomes "[TaxID] = @TaxID".
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' ANDed; none reads the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Inside the caller's transaction, so rows written earlier in it are visible here.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                ' The adapter runs the filtered query.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' First match only.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by LIKE condition of parameters
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' Nothing when the filter matches no row.
        Dim drResult As DataRow = Nothing
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings switch to LIKE so wildcards apply.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values keep "=".
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none means the first row of the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' Only the first matching row is kept.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped under the GetDataRow prefix shared with the equality overloads.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

    ''' Returns first row of data table searched by primary key
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long) As DataRow
        ' Nothing when no row has that TaxID.
        Dim drResult As DataRow = Nothing
        Try
            ' Keyed query on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Inside the caller's transaction, so a row inserted earlier in it can already be
            ' found.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                ' The key was bound as BigInt by AddWithValue just above.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("iTax")
                        sdaAdapter.Fill(dtTable)
                        ' Count check before taking the first row.
                        If dtTable.Rows.Count > 0 Then
                            drResult = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clsiTax.GetDataRow: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return drResult
    End Function

#End Region

#Region " Get DataTable - Overloaded and Transaction "

    ''' Returns data table with all data
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
        ' Caller-owned result table.
        Dim dtTable As DataTable
        Try
            ' Whole-table read.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' Joins stTransaction so it may run while that transaction is pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' New "iTax" table per call, returned even with no rows.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table with all data with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable
        ' Whole-table read ordered by the caller's clause, inside the caller's transaction.
        Dim dtTable As DataTable
        Try
            ' CheckOrderBy runs before the command is built.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows keep the requested order.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' A rejected clause is wrapped again under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by parameters
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Caller-owned table of rows matching every parameter.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means no WHERE.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Returned even when empty.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by parameters with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Equality filter and sort inside the caller's transaction.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One "[column] = @param" per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY appended after any WHERE, once vetted.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows in the requested order.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Sort rejections are wrapped again.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by LIKE condition of parameters
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Caller-owned table from a pattern filter inside the transaction.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for string values, so wildcards apply.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Equality for other types.
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none reads the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Returned even when nothing matched.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' Pattern filter plus sort inside the caller's transaction.
        Dim dtTable As DataTable
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for strings, "=" otherwise.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE only when a condition exists.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted ORDER BY goes last.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dtTable = New DataTable("iTax")
                    ' Rows in the requested order.
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again under the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by primary key
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long) As DataTable
        ' Caller-owned table with the rows for one TaxID.
        Dim dtTable As DataTable
        Try
            ' Keyed query; an unknown key yields an empty table.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Joins the caller's transaction, so uncommitted rows from it are visible.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' New "iTax" table per call.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

    ''' Returns data table searched by primary key with custom sorting
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long) As DataTable
        ' Keyed read with ordering, inside the caller's transaction.
        Dim dtTable As DataTable
        Try
            ' The vetted ORDER BY follows the fixed WHERE on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID ORDER BY " & CheckOrderBy(strOrderBy)
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Result table for the caller.
                    dtTable = New DataTable("iTax")
                    sdaAdapter.Fill(dtTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again.
            Throw New ApplicationException("clsiTax.GetDataTable: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dtTable
    End Function

#End Region

#Region " Get DataSet - Overloaded and Transaction "

    ''' Returns data set with all data in table
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        ' Caller-owned DataSet.
        Dim dsData As DataSet
        Try
            ' Whole-table read.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' New set per call.
                    dsData = New DataSet()
                    ' Rows go into a table named "iTax".
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set with all data in table with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet
        ' Whole-table DataSet ordered by the caller's clause inside the transaction.
        Dim dsData As DataSet
        Try
            ' Clause vetted before the command is built.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered rows in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' A rejected clause is wrapped again.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet of rows matching every parameter, inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check first.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' ANDed; none means no WHERE.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters with custom sorting
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Equality filter and sort into a DataSet, inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One "[column] = @param" per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' ORDER BY appended after any WHERE, once vetted.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered rows in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Sort rejections are wrapped again under the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' DataSet from a pattern filter inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings become LIKE tests with wildcards honoured.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values use "=".
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none reads everything.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition of parameters with custom sorting
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Pattern filter plus sort into a DataSet, inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' LIKE for strings, "=" otherwise.
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' WHERE only when a condition exists.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' The vetted ORDER BY goes last.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Ordered results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Rejected sort text is wrapped again.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by primary key
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long) As DataSet
        ' DataSet with the rows for one TaxID, inside the transaction.
        Dim dsData As DataSet
        Try
            ' Keyed query; an unknown key leaves the table empty.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Joins stTransaction, so rows inserted earlier in it are found.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' One table named "iTax".
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clsiTax.GetDataSet: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#Region " Get Record - Overloaded and Transaction "

    ''' Returns data set with single record searched by primary key
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long) As DataSet
        ' Same keyed DataSet as GetDataSet with a transaction, under the GetRecord name.
        Dim dsData As DataSet
        Try
            ' Filters on TaxID.
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax] WHERE [TaxID] = @TaxID"
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' One table named "iTax".
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by parameters
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Equality-filtered DataSet under the GetRecord name, inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' '@' check before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' One equality test per parameter.
                lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters returns the whole table.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins stTransaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' Returns data set searched by LIKE condition with parameters
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
        ' Pattern-filtered DataSet under the GetRecord name, inside the transaction.
        Dim dsData As DataSet
        Try
            ' create SELECT command
            Dim lstSQLComponents As New List(Of String)
            Dim strSQL As String = "SELECT [TaxID], [TaxAmount] FROM [iTax]"
            ' make WHERE clause
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Strings use LIKE with wildcards honoured; other values use "=".
                If TypeOf spParam.Value Is String Then
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstSQLComponents.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' ANDed; none reads everything.
            If lstSQLComponents.Count > 0 Then
                strSQL &= " WHERE " & Join(lstSQLComponents.ToArray(), " AND ")
            End If
            ' Joins the caller's transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' set SELECT and WHERE parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    dsData = New DataSet()
                    ' Results in the "iTax" table.
                    sdaAdapter.Fill(dsData, "iTax")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clsiTax.GetRecord: Error retrieving data from table ""iTax"": " & ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#End Region

#Region " Delete Data Functions "

    ''' Deletes row in table 'iTax' by primary key
    Friend Shared Sub Delete(ByVal lngTaxID As Long)
        ' Removes the rows carrying the given TaxID.
        Try
            ' A TaxID with no row deletes nothing; the affected count is not checked, so the call
            ' still returns normally.
            Dim strSQL As String = "DELETE FROM [iTax] WHERE [TaxID] = @TaxID"
            ' A private connection from gConnectionString serves this one statement.
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                ' The key is added with AddWithValue, which infers BigInt from the Long argument.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' insert values to parameters
                    scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                    ' execute command
                    scCommand.ExecuteNonQuery()
                End Using
                ' Normal-path close; End Using closes it on failure.
                scConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the Delete prefix, for instance when another table still refers to the
            ' row and the server refuses the delete.
            Throw New ApplicationException("" & _
            "clsiTax.Delete: Error deleting data from table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Deletes row in table 'iTax' by primary key
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTaxID As Long)
        ' The caller's connection must be open, since ExecuteNonQuery does not open it; it is not
        ' closed here.
        Try
            ' Missing keys delete nothing and raise no error.
            Dim strSQL As String = "DELETE FROM [iTax] WHERE [TaxID] = @TaxID"
            ' No transaction is attached, so this overload cannot run on a connection with a
            ' pending local transaction.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' insert values to parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the Delete prefix; the connection stays with the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Delete: Error deleting data from table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

    ''' Deletes row in table 'iTax' by primary key
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTaxID As Long)
        ' Deletes inside the caller's transaction, so a rollback restores the row; scConnection
        ' must be the open connection that owns stTransaction.
        Try
            ' Zero matching rows is not an error.
            Dim strSQL As String = "DELETE FROM [iTax] WHERE [TaxID] = @TaxID"
            ' The transaction is passed at construction so the command is accepted while it is
            ' pending.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' insert values to parameters
                scCommand.Parameters.AddWithValue("@TaxID", lngTaxID)
                ' execute command
                scCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the Delete prefix; rollback is left to the caller.
            Throw New ApplicationException("" & _
            "clsiTax.Delete: Error deleting data from table ""iTax"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region " Custom Functions "

    ''' Gets a DataRow from DataTable by parameters - does not go to database
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataRow
        ' make WHERE clause
        Dim lstSQLComponents As New List(Of String)
        ' Builds a DataTable.Select filter expression rather than SQL: Select cannot read
        ' SqlParameter values, so each value is written into the expression as a literal.
        Try
            ' The loop turns each parameter into one comparison; the column name is the parameter
            ' name without its first character and is used unbracketed.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The first character must be '@', because Substring(1) below drops exactly one
                ' character.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    ' Strings are put in single quotes with embedded quotes doubled, the escape
                    ' Select expressions use: the value it's under "@Col" gives "Col = 'it''s'".
                    lstSQLComponents.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans become the text 'True' or 'False', which the expression engine
                    ' converts when comparing against a Boolean column.
                    lstSQLComponents.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are wrapped in # marks and formatted with the invariant culture, so
                    ' month and day order does not follow the machine's regional settings.
                    lstSQLComponents.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers use the invariant format so decimals keep a point: 1.5D under
                    ' "@TaxAmount" gives "TaxAmount = 1.5", never "1,5" on a comma-decimal
                    ' culture. Strings never reach IsNumeric, as they are handled first.
                    lstSQLComponents.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type is refused, including DBNull.Value, which yields "Cannot
                    ' select by data type 'System.DBNull'"; the handler below wraps that message
                    ' again.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' Conditions are joined with AND; with no parameters the filter is empty and Select
            ' returns every row, so the function then yields one row of the whole table.
            Dim drlist() As DataRow = dtTable.Select(String.Join(" AND ", lstSQLComponents.ToArray()))
            ' Nothing signals that no row met every condition.
            If drlist Is Nothing OrElse drlist.Length = 0 Then Return Nothing
            ' The row returned still belongs to dtTable, so edits made through it change the
            ' caller's table.
            Return drlist(0)
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw
        Catch ex As Exception
            ' Wrapped with the LookupDataRowFromTable prefix; no database is involved, so failures
            ' come from the filter text or unsupported types.
            Throw New ApplicationException("clsiTax.LookupDataRowFromTable: Error filtering data in table ""iTax"": " & ex.Message, ex)
        End Try
    End Function

    ''' Gets a DataTable from DataTable by parameters - does not go to database
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
        ' make WHERE clause
        Dim lstSQLComponents As New List(Of String)
        ' Same filter building as LookupDataRowFromTable, but every match is copied into a new
        ' table.
        Try
            ' Clone copies the columns and constraints but no rows, giving an empty table with the
            ' same schema to receive the matches.
            Dim dtSelected As DataTable = dtTable.Clone()
            ' One comparison per parameter, named by the parameter name minus its '@'.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The '@' must be present because Substring(1) removes exactly one character.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled inside quoted strings so the expression parses.
                    lstSQLComponents.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans compare against the text 'True' or 'False'.
                    lstSQLComponents.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Invariant date format between # marks, independent of regional settings.
                    lstSQLComponents.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant number format, so 1.5D is written as 1.5.
                    lstSQLComponents.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Unsupported types such as DBNull stop the whole lookup with an exception.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next
            ' Conditions are ANDed; an empty filter selects every row, so no parameters produce a
            ' full copy of dtTable.
            Dim adr() As DataRow = dtTable.Select(String.Join(" AND ", lstSQLComponents.ToArray()))
            ' Only non-empty results reach the copy loop.
            If Not adr Is Nothing Then
                For Each dr As DataRow In adr
                    ' ImportRow copies values and row state into dtSelected, so unlike the
                    ' single-row lookup the returned rows are independent of dtTable.
                    dtSelected.ImportRow(dr)
                Next
            End If
            ' When nothing matched the caller still gets the empty, fully shaped clone.
            Return dtSelected
        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw
        Catch ex As Exception
            ' Wrapped with the LookupDataTableFromTable prefix.
            Throw New ApplicationException("clsiTax.LookupDataTableFromTable: Error filtering data in table ""iTax"": " & ex.Message, ex)
        End Try
    End Function

    ''' Rejects sort clauses holding anything but column names, brackets, commas and sort directions
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Allows only a comma-separated list of column names, each with an optional ASC or DESC.
        ' "TaxAmount DESC, [TaxID]" passes, while "TaxAmount;" is rejected at the semicolon. An
        ' empty string or Nothing comes back as a constant sort.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' The pattern accepts plain or bracketed names, bracketed ones may hold spaces, dotted
        ' parts such as t.[Tax Amount] are allowed, each item may end in ASC or DESC in any case
        ' thanks to (?i), and items are separated by commas with optional spaces. Dashes, quotes
        ' and parentheses match nothing, so "TaxAmount --" fails; a bare number like 2 passes
        ' because \w includes digits, and SQL Server then sorts by the second selected column.
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' The rejected text is echoed in the message; callers receive it wrapped by their own
            ' handler, so it appears after their method prefix.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The clause comes back unchanged and callers paste it into the SQL text as it is.
        Return strOrderBy
    End Function

#End Region

End Class
