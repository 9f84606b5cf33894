Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text.RegularExpressions

'''<summary>Class to wrap the "xStates" table and its procedures.</summary>
Friend NotInheritable Class clsxStates

    '''<summary>Guards an ORDER BY clause against anything but column names, sort keywords and separators.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<returns>The unchanged ORDER BY clause, or a constant sort when it is Nothing or blank.</returns>
    Private Shared Function ValidateOrderBy(strOrderBy As String) As String
        ' Only a comma-separated list of column names, each with an optional ASC or DESC, passes. So
        ' "[StateName] DESC, StateID" is accepted, while text holding a semicolon, quote,
        ' parenthesis or hyphen is rejected before any SQL is built. Nothing and blank text come back
        ' as a constant sort, so ORDER BY is never left bare.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' This is thrown inside the callers' Try blocks, so callers receive it as the
            ' InnerException of their own wrapping ApplicationException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The clause is returned untouched rather than rebuilt, so its spacing, casing and
        ' brackets reach the server exactly as the caller wrote them.
        Return strOrderBy
    End Function

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="strStateName">StateName value.</param>
    '''<returns>The <em>StateID</em> value of the new record inserted.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function Insert(strStateName As String) As Long
        ' Opens its own connection for this call. The insert and the identity read must share it,
        ' so both commands run before the Using block ends.
        Try

            ' INSERT
            Const cSQL As String = "INSERT INTO [xStates] ([StateName]) VALUES (@StateName)"
            ' Insert new record based on DBMS
            Using scConnection As New SqlConnection(gConnectionString)
                ' Must be open before the commands run, because ExecuteNonQuery and ExecuteScalar
                ' do not open a connection themselves.
                scConnection.Open()

                ' Add parameters
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' StateName value
                    scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                    ' The affected row count is not read; a rejected insert shows up only as an
                    ' exception from this call.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Get newly generated column values
                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    ' @@Identity is scoped to the session, so this query must run on the same open
                    ' connection straight after the insert; another connection would not see this
                    ' insert. SQL Server returns it as numeric, so ExecuteScalar yields a Decimal
                    ' that CLng narrows, for example 42D becomes 42. If the session has inserted
                    ' no identity value, the result is DBNull, CLng throws, and the failure
                    ' surfaces wrapped below.
                    Insert = CLng(scCommand.ExecuteScalar())
                End Using
                ' On the normal path this releases the connection at once; on an error path the
                ' Using block closes it instead.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The server message is appended after the method name and the original exception is
            ' kept as InnerException, so the wrap loses neither.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Insert(lngStateID As Long, strStateName As String)
        ' The caller supplies StateID, so no identity query follows and there is nothing to
        ' return.
        Try

            ' INSERT
            Const cSQL As String = "SET IDENTITY_INSERT [xStates] ON; INSERT INTO [xStates] ([StateID], [StateName]) VALUES (@StateID, @StateName); SET IDENTITY_INSERT [xStates] OFF"
            ' Insert new record based on DBMS
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened here and closed by the Using block, so the caller never sees this
                ' connection.
                scConnection.Open()

                ' Add parameters
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' StateID value
                    scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                    ' StateName value
                    scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                    ' Whatever rules the table places on StateID are enforced here at the server;
                    ' a refusal comes back wrapped below.
                    scCommand.ExecuteNonQuery()
                End Using

                ' The Using block closes the connection as well when an exception skips this line.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Both Insert overloads use the same message text, so the inner exception is what
            ' tells the failures apart.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<returns>The <em>StateID</em> value of the new record inserted.</returns>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function Insert(scConnection As SqlConnection, _
        strStateName As String) As Long
        ' Uses the caller's connection and neither opens nor closes it, so it must already be
        ' open, because ExecuteNonQuery and ExecuteScalar do not open it. The commands carry no
        ' transaction, so this overload throws if a local transaction is pending on scConnection;
        ' the overload taking stTransaction covers that case.
        Try

            ' INSERT
            Const cSQL As String = "INSERT INTO [xStates] ([StateName]) VALUES (@StateName)"
            ' Insert new record based on DBMS

            ' Add parameters
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' The row count is not checked; failures arrive only as exceptions.
                scCommand.ExecuteNonQuery()
            End Using

            ' Get newly generated column values
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' This must stay on scConnection, in the same session as the insert above; that
                ' shared session is what lets @@Identity see the new row. The Decimal from
                ' ExecuteScalar is narrowed by CLng, and a DBNull result throws and is wrapped
                ' below.
                Insert = CLng(scCommand.ExecuteScalar())
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The wrap keeps the server error as InnerException; scConnection is left as it was
            ' for the caller to handle.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Insert(scConnection As SqlConnection, _
        lngStateID As Long, strStateName As String)
        ' Same connection rules as the other connection overload: scConnection must be open and
        ' must have no pending local transaction, and it stays open afterwards.
        Try

            ' INSERT
            Const cSQL As String = "INSERT INTO [xStates] ([StateID], [StateName]) VALUES (@StateID, @StateName)"
            ' Insert new record based on DBMS

            ' Add parameters
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' Nothing is read back, so this overload does not depend on the session's identity
                ' value.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The original exception is preserved as InnerException and its message appended to
            ' this one.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<returns>The <em>StateID</em> value of the new record inserted.</returns>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function Insert(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, strStateName As String) As Long
        ' Both commands are enlisted in stTransaction, which must have been started on
        ' scConnection. Commit and rollback stay with the caller, so a later rollback removes this
        ' row even though its StateID has already been returned.
        Try

            ' INSERT
            Const cSQL As String = "INSERT INTO [xStates] ([StateName]) VALUES (@StateName)"
            ' Insert new record based on DBMS

            ' Add parameters
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' Enlisted in stTransaction, so the row stays uncommitted until the caller
                ' commits.
                scCommand.ExecuteNonQuery()
            End Using

            ' Get newly generated column values
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity query also carries stTransaction. While a local transaction is
                ' pending, SqlCommand refuses any command on that connection without it, and the
                ' query must share the insert's session to see its identity value.
                Insert = CLng(scCommand.ExecuteScalar())
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The transaction is not rolled back here; after this exception the caller decides
            ' whether to roll back or carry on.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Inserts a new record into table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Insert(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long, _
        strStateName As String)
        ' Writes the caller's StateID inside stTransaction, so a rollback by the caller undoes it
        ' along with the rest of that transaction.
        Try

            ' INSERT
            Const cSQL As String = "INSERT INTO [xStates] ([StateID], [StateName]) VALUES (@StateID, @StateName)"
            ' Insert new record based on DBMS

            ' Add parameters
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' stTransaction must be the transaction started on scConnection; SqlCommand
                ' refuses one that belongs to another connection.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The transaction is left open for the caller to commit or roll back.
            Throw New ApplicationException( _
                "clsxStates.Insert: Error inserting record to table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(lngStateID As Long, _
        strStateName As String)
        ' Rewrites StateName for the row with this StateID. When no row matches, nothing changes
        ' and no error is raised, since the count from ExecuteNonQuery is not read.
        Try

            ' UPDATE
            Const cSQL As String = "UPDATE [xStates] SET [StateName] = @StateName WHERE [StateID] = @StateID"
            ' Update one and only one record
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened here for this single statement and closed by the Using block.
                scConnection.Open()
                ' Add parameters & update record
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' StateID value
                    scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                    ' StateName value
                    scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName


                    ' Both parameters are typed explicitly, BigInt for the key and NVarChar for
                    ' the name, so no type is inferred from the values.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The Using block also closes the connection on the error path.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Wrapped with the method name; the server error stays available as InnerException.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="aspParams">Array of SqlParameter. Must be the exact column names and values to update.</param>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(lngStateID As Long, _
        ParamArray aspParams() As SqlParameter)
        ' The SQL text is assembled per call, because the SET list depends on which parameters are
        ' passed.
        Dim cSQL As String
        ' With no parameters the SET list stays empty and the server rejects the statement; that
        ' error comes back wrapped like any other.
        Dim lstSetFields As New List(Of String)

        Try

            ' Each parameter name doubles as a column name in the SQL text, so it must match an
            ' xStates column; only the values travel as parameters.
            For Each spParam As SqlParameter In aspParams
                ' Validated before any connection is opened, so a malformed name costs no round
                ' trip; the exception thrown here is itself wrapped by the catch below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart drops every leading '@' and the brackets quote what is left, so
                ' "@StateName" becomes "[StateName] = @StateName". Only the name enters the SQL
                ' text; the value travels as a parameter.
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' UPDATE
            cSQL = "UPDATE [xStates] SET " & String.Join(", ", lstSetFields.ToArray()) & " WHERE [StateID] = @StateID"
            ' Update one and only one record
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened only after the statement text is complete, so building errors never hold
                ' a connection.
                scConnection.Open()
                ' Add parameters & update record
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' StateID value
                    scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                    ' @StateID is added by this method, so callers must not pass it in aspParams
                    ' as well. The caller's SqlParameter objects join this command's collection,
                    ' and a SqlParameter already held by another collection cannot be added, so
                    ' each call needs fresh parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Every column named in aspParams is set in one statement for the row with
                    ' lngStateID. When no row matches, nothing changes and no error is raised.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The Using block closes the connection too if an exception skips this call.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Validation failures from the loop above arrive here as well and end up as the inner
            ' exception.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(scConnection As SqlConnection, _
        lngStateID As Long, strStateName As String)
        ' Uses scConnection as given: it must be open and free of a pending local transaction, and
        ' it stays open for the caller.
        Try

            ' UPDATE
            Const cSQL As String = "UPDATE [xStates] SET [StateName] = @StateName WHERE [StateID] = @StateID"
            ' Update one and only one record

            ' Add parameters & update record
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' When no row has lngStateID, nothing changes and nothing is reported.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' scConnection is not closed here; the caller owns it after the failure too.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="aspParams">Array of SqlParameter. Must be the exact column names and values to update.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(scConnection As SqlConnection, _
        lngStateID As Long, ParamArray aspParams() As SqlParameter)
        ' Builds the same SET list as the parameter-array overload without a connection argument,
        ' then runs it on the caller's open connection.
        Dim cSQL As String
        ' With an empty aspParams the SET list is empty and the server rejects the statement.
        Dim lstSetFields As New List(Of String)

        Try

            ' Parameter names become column names in the text, so they must match xStates columns
            ' exactly.
            For Each spParam As SqlParameter In aspParams
                ' Checked before any command is created, so a bad name never reaches the server.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A single @StateName parameter gives "UPDATE [xStates] SET [StateName] =
                ' @StateName WHERE [StateID] = @StateID".
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' UPDATE
            cSQL = "UPDATE [xStates] SET " & String.Join(", ", lstSetFields.ToArray()) & " WHERE [StateID] = @StateID"
            ' Update one and only one record

            ' Add parameters & update record
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' @StateID is supplied above, so aspParams must not contain it, and each
                ' SqlParameter can sit in only one collection, so fresh objects are needed per
                ' call.
                scCommand.Parameters.AddRange(aspParams)

                ' The row count is not read; an unknown lngStateID changes nothing without an
                ' error.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' scConnection stays open and owned by the caller after this exception.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="strStateName">StateName value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long, _
        strStateName As String)
        ' Runs inside stTransaction. The change is visible at once to the caller's later commands
        ' in that transaction, but only the caller commits or rolls it back.
        Try

            ' UPDATE
            Const cSQL As String = "UPDATE [xStates] SET [StateName] = @StateName WHERE [StateID] = @StateID"
            ' Update one and only one record

            ' Add parameters & update record
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' StateName value
                scCommand.Parameters.Add("@StateName", SqlDbType.NVarChar).Value = strStateName

                ' stTransaction must belong to scConnection, or SqlCommand refuses to run.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' No rollback happens here; the open transaction is left to the caller.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Updates an existing record in table "xStates".</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<param name="aspParams">Array of SqlParameter. Must be the exact column names and values to update.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Update(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long, _
        ParamArray aspParams() As SqlParameter)
        ' Builds the SET list from the parameter names, as the other parameter-array overloads do,
        ' and runs it inside the caller's transaction.
        Dim cSQL As String
        ' An empty aspParams leaves the SET list empty and the statement fails at the server.
        Dim lstSetFields As New List(Of String)

        Try

            ' Names become bracketed column names, so each must match an xStates column.
            For Each spParam As SqlParameter In aspParams
                ' Rejected before any command is built, so a bad name sends nothing into the
                ' transaction.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" becomes "[StateName] = @StateName"; the leading '@' is trimmed for
                ' the column and kept for the parameter.
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next
            ' UPDATE
            cSQL = "UPDATE [xStates] SET " & String.Join(", ", lstSetFields.ToArray()) & " WHERE [StateID] = @StateID"
            ' Update one and only one record

            ' Add parameters & update record
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' StateID value
                scCommand.Parameters.Add("@StateID", SqlDbType.BigInt).Value = lngStateID
                ' Callers must not pass @StateID in aspParams, since it is already added above,
                ' and must pass SqlParameter objects not held by another command.
                scCommand.Parameters.AddRange(aspParams)

                ' Uncommitted until the caller commits stTransaction; an unknown lngStateID
                ' changes nothing and raises no error.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The transaction stays open; rolling back after this failure is up to the caller.
            Throw New ApplicationException( _
                "clsxStates.Update: Error updating record in table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataRow() As DataRow
        ' Init
        GetDataRow = Nothing

        ' Reads the whole table and keeps only the first row. With no ORDER BY, the server decides
        ' which row that is, so callers cannot rely on a particular one.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened explicitly; Fill leaves an open connection open, and the Using block
                ' closes it.
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xStates")
                            ' Fill loads every row even though only the first is kept.
                            sdaAdapter.Fill(dtTable)
                            ' Found?
                            If dtTable.Rows.Count > 0 Then
                                ' Get row
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The Using block closes the connection on the error path too.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Returns through the exception only; the Nothing set at the top is never seen by the
            ' caller in that case.
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataRow( _
        ParamArray aspParams() As SqlParameter) As DataRow
        ' The statement is built per call from the parameter names, so only names, never values,
        ' enter the SQL text.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRow = Nothing

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before anything is sent, so a name without '@' fails fast; its message
                ' ends up as the inner exception of the wrapper below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends, so "@StateName" yields "[StateName] =
                ' @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE is added, and the query reads the whole table, just as
            ' the parameterless overload does.
            If lstWhere.Count > 0 Then
                ' Criteria are combined with AND, so two parameters give "WHERE [StateID] =
                ' @StateID AND [StateName] = @StateName".
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' The caller's SqlParameter objects join this command's collection; an object
                ' already held by another collection cannot be added, so reuse across calls fails.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xStates")
                            ' Only the first matching row is kept; when several match, the server
                            ' decides which comes first.
                            sdaAdapter.Fill(dtTable)
                            ' Found?
                            If dtTable.Rows.Count > 0 Then
                                ' Get row
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The Using block also closes the connection if Fill throws.
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Validation errors from the loop above are wrapped here too.
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataRowLike( _
        ParamArray aspParams() As SqlParameter) As DataRow
        ' Same as GetDataRow with parameters, except that String values are matched with LIKE
        ' instead of '='.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRowLike = Nothing

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before the connection opens, so a bad name costs no round trip.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String value lands here, whether or not it contains '%'. Without
                    ' wildcards, LIKE must match the whole value, and '_' or '[' inside the text
                    ' still act as pattern characters.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, numbers and DBNull included, are compared with '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' No parameters means no WHERE and a read of the whole table.
            If lstWhere.Count > 0 Then
                ' Mixed criteria still join with AND, for example "[StateName] LIKE @StateName AND
                ' [StateID] = @StateID".
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' The parameters are attached to this command, so the same SqlParameter objects
                ' cannot be passed to a later call.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xStates")
                            ' Only the first row is returned, even when the pattern matches many.
                            sdaAdapter.Fill(dtTable)
                            ' Found?
                            If dtTable.Rows.Count > 0 Then
                                ' Get row
                                GetDataRowLike = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' The server error is kept as InnerException beneath this wrapper.
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataRow(lngStateID As Long) As DataRow
        ' Init
        GetDataRow = Nothing

        ' Reads the rows for one StateID; Nothing comes back when the ID is absent.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' AddWithValue infers BigInt from the Long argument, which matches the BigInt
                ' typing used by Insert and Update.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New DataTable("xStates")
                            ' Loads all rows with this StateID, and the first one is returned.
                            sdaAdapter.Fill(dtTable)
                            ' Found?
                            If dtTable.Rows.Count > 0 Then
                                ' Get row
                                GetDataRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Wrapped with the method name, with the original kept as InnerException.
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTable() As DataTable

        ' Returns every row of xStates. An empty table still yields a DataTable with zero rows,
        ' never Nothing.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Created before Fill so it exists even when no rows come back; its table
                        ' name is "xStates".
                        GetDataTable = New DataTable("xStates")
                        ' Fill leaves the already open connection open; the Using block closes it.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' On failure no partial table is returned, only this exception.
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable

        ' strOrderBy is pasted into the SQL text, because ORDER BY cannot take a column name as a
        ' parameter. ValidateOrderBy runs while the text is built, before the connection opens.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Rows arrive in the requested order, and the DataTable keeps that order.
                        GetDataTableSort = New DataTable("xStates")
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' A clause rejected by ValidateOrderBy reaches the caller here as the inner exception.
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTable( _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' Builds a WHERE clause from the parameter names; passing none returns the whole table.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before any connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The name minus its '@' becomes the bracketed column, so "@StateName" gives
                ' "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' An empty aspParams adds no WHERE at all.
            If lstWhere.Count > 0 Then
                ' Several parameters are joined with AND, never OR.
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' The caller's parameters move into this command's collection, so they cannot be
                ' passed to another call afterwards.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("xStates")
                        ' An empty result still gives a DataTable with zero rows.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Name-check failures and server errors are wrapped alike.
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' WHERE from the parameters comes first and ORDER BY after it, because SQL requires that
        ' order.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before the ORDER BY text and before any connection.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column name from the parameter name, value as a parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means ORDER BY follows the table name directly.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Validated after the WHERE text is built but still before any connection is opened.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("xStates")
                        ' The table keeps the server's sort order.
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' A rejected ORDER BY or parameter name ends up as the inner exception.
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTableLike( _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' Like GetDataTable with parameters, but String values are compared with LIKE.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before the connection opens.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' The type alone decides: any String uses LIKE, so '%', '_' and '[' in the
                    ' value act as pattern characters.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types, DBNull included, use '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' No parameters means every row is returned.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLike = New DataTable("xStates")
                        ' An empty match still returns a DataTable with zero rows.
                        sdaAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' Combines LIKE matching for String values with a validated ORDER BY.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String uses LIKE whether or not it contains '%'.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values compare with '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY goes after the WHERE criteria and is validated before the connection opens.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLikeSort = New DataTable("xStates")
                        ' Rows keep the requested order in the returned table.
                        sdaAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTable(lngStateID As Long) As DataTable

        ' Returns the rows with this StateID as a table; an absent ID gives zero rows.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' AddWithValue types the parameter as BigInt because lngStateID is a Long.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New DataTable("xStates")
                        ' Always returns a DataTable, even when no row matches.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        lngStateID As Long) As DataTable

        ' Filters by StateID and then sorts; the clause is validated before the connection is
        ' opened.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New DataTable("xStates")
                        ' The sort applies only to the rows with this StateID.
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSet() As DataSet

        ' Fill(DataSet, "xStates") creates a table of that name in the new DataSet, so callers
        ' find it as Tables("xStates").
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet()
                        ' The DataSet is created before Fill, so it is never Nothing on return.
                        sdaAdapter.Fill(GetDataSet, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Errors are wrapped with the method name, and the original is kept as InnerException.
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet

        ' strOrderBy is validated while the text is built, before the connection opens.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet()
                        ' The "xStates" table in the DataSet keeps the server's sort order.
                        sdaAdapter.Fill(GetDataSetSort, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSet( _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Builds a WHERE clause from parameter names and fills a DataSet; no parameters returns
        ' all rows.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before any connection is opened.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" gives "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Nothing is added to the SQL when aspParams is empty.
            If lstWhere.Count > 0 Then
                ' Criteria are ANDed together.
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' The parameters join this command, so the same objects cannot go to another call.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet()
                        ' The result table is named "xStates" inside the DataSet.
                        sdaAdapter.Fill(GetDataSet, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' WHERE from the parameters, then a validated ORDER BY.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before the text is finished and before connecting.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name and the value stays a parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY must follow WHERE, so it is appended last.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet()
                        ' The DataSet's table keeps the requested order.
                        sdaAdapter.Fill(GetDataSetSort, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSetLike( _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Like GetDataSet with parameters, but String values use LIKE.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Rejected before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String value uses LIKE, with or without '%' in it.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types use '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' An empty aspParams returns every row.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLike = New DataSet()
                        ' The DataSet holds one table named "xStates".
                        sdaAdapter.Fill(GetDataSetLike, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE matching for String values plus a validated ORDER BY, returned as a DataSet.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before connecting.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' The type decides: every String becomes a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values compare with '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Validated after the WHERE text and before the connection opens.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New DataSet()
                        ' Rows keep the requested order in the "xStates" table.
                        sdaAdapter.Fill(GetDataSetLikeSort, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSet(lngStateID As Long) As DataSet

        ' Returns the rows for one StateID in a DataSet; an absent ID leaves its table with no
        ' rows.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                ' AddWithValue infers BigInt from the Long.
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSet = New DataSet()
                        ' The table is named "xStates" in the returned DataSet.
                        sdaAdapter.Fill(GetDataSet, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        lngStateID As Long) As DataSet

        ' Filters by StateID, then applies the validated ORDER BY.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataSetSort = New DataSet()
                        sdaAdapter.Fill(GetDataSetSort, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single records from the 'xStates' table.</summary>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(lngStateID)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.</remarks>
    Friend Shared Function GetRecord(lngStateID As Long) As DataSet

        ' Runs the same query as GetDataSet(lngStateID) and returns the same DataSet shape.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' Assign parameters
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New DataSet()
                        ' The DataSet is never Nothing on return; the matching rows, if any, are
                        ' in its "xStates" table.
                        sdaAdapter.Fill(GetRecord, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.</remarks>
    Friend Shared Function GetRecord( _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Same query building as GetDataSet with parameters: names become columns and values stay
        ' parameters.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before the connection opens.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" yields "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means the whole table is read.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The caller's parameter objects join this command and cannot be reused in
                    ' another call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecord = New DataSet()
                        sdaAdapter.Fill(GetRecord, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.</remarks>
    Friend Shared Function GetRecordLike( _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Same as GetRecord with parameters, except that String values are compared with LIKE.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before anything is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String becomes a LIKE pattern; '%' is not required.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values use '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' The parameters move into this command's collection.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetRecordLike = New DataSet()
                        sdaAdapter.Fill(GetRecordLike, "xStates")
                    End Using
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow
        ' Init
        GetDataRow = Nothing

        ' Uses scConnection as given. Fill opens it if closed and closes it again afterwards, and
        ' leaves an open one open, so either state works. It must not have a pending local
        ' transaction, because this command carries none.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        ' Only the first row is returned; without ORDER BY the server picks which
                        ' row that is.
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataRow
        ' Builds the WHERE from parameter names and reads on the caller's connection without a
        ' transaction.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRow = Nothing

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before any command is created.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' at both ends for the column name.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means the whole table is read and its first row returned.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        ' Fill restores scConnection to the state it had before the call.
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataRow
        ' Same as GetDataRow on a connection, but String values use LIKE.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRowLike = Nothing

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Checked before any command is created.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String value becomes a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types compare with '='.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' An empty aspParams leaves out the WHERE.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, lngStateID As Long) As DataRow
        ' Init
        GetDataRow = Nothing

        ' Reads the rows for one StateID on the caller's connection; Nothing when none match.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable

        ' Fill opens a closed scConnection and closes it again, or leaves an open one open. No
        ' transaction is attached, so scConnection must have none pending.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable

        ' The clause is validated before the command is created on the caller's connection.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' Parameter names become columns; with none, the whole table is returned.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                ' Validated before any command is created.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" gives "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' An empty aspParams adds no WHERE.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        ' WHERE from the parameters, then a validated ORDER BY, on the caller's connection.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Appended after WHERE, as SQL requires.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' String values use LIKE; the rest use '='.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' The type alone chooses LIKE, so '_' and '[' in a String also act as pattern
                    ' characters.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, _
        scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        ' LIKE criteria plus a validated ORDER BY on the caller's connection.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Every String is treated as a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Validated before the command is created.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, _
        lngStateID As Long) As DataTable

        ' Returns the rows for one StateID; an absent ID gives an empty table.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        scConnection As SqlConnection, lngStateID As Long) As DataTable

        ' The clause is validated first, then the rows for one StateID are sorted.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet

        ' Fill manages scConnection's open state itself and returns it as found; it must have no
        ' pending local transaction.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        scConnection As SqlConnection) As DataSet

        ' The validated clause is pasted after ORDER BY.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Builds WHERE from parameter names; none means all rows.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is taken from the parameter name without its '@'.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        ' WHERE first, then a validated ORDER BY.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Validated before the command exists.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' String values use LIKE and other types '='.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String becomes a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet()
                    sdaAdapter.Fill(GetDataSetLike, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, _
        scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE criteria and a validated ORDER BY, filled into a DataSet.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' A String value is matched as a pattern even without '%'.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Appended after the WHERE criteria.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetLikeSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, _
        lngStateID As Long) As DataSet

        ' Returns the rows for one StateID inside a DataSet.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        scConnection As SqlConnection, lngStateID As Long) As DataSet

        ' Filters by StateID and applies the validated ORDER BY.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single records from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(lngStateID)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, _
        lngStateID As Long) As DataSet

        ' The same query as GetDataSet(scConnection, lngStateID).
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaAdapter.Fill(GetRecord, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' Same building rules as the other parameter overloads: names become columns and values
        ' stay parameters.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" gives "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' The parameters join this command's collection and cannot be reused elsewhere.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaAdapter.Fill(GetRecord, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, _
        ParamArray aspParams() As SqlParameter) As DataSet
        ' String values use LIKE, other types '='.
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String is treated as a pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' The parameter objects are bound to this command from here on.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet()
                    sdaAdapter.Fill(GetRecordLike, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, _
        stTransaction As SqlTransaction) As DataRow
        ' Init
        GetDataRow = Nothing

        ' Enlisted in stTransaction, so the read sees rows the caller has changed but not yet
        ' committed in that transaction. stTransaction must belong to scConnection.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        ' Only the first row is kept; which one is first is up to the server.
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataRow
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRow = Nothing

        ' The WHERE is built from parameter names and the query runs inside the caller's
        ' transaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column comes from the parameter name and the value is sent as a parameter.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' No parameters means the whole table is read.
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameter to be used as selection criteria.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataRow
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Init
        GetDataRowLike = Nothing

        ' Same as the transaction GetDataRow with parameters, but String values use LIKE.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String value becomes a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRowLike = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataRow object from the "xStates" table; Nothing if not found.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long) As DataRow
        ' Init
        GetDataRow = Nothing

        ' Reads the rows for one StateID inside stTransaction, including changes not yet committed
        ' there.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtTable As New DataTable("xStates")
                        sdaAdapter.Fill(dtTable)
                        ' Found?
                        If dtTable.Rows.Count > 0 Then
                            ' Get row
                            GetDataRow = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataRow: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, _
        stTransaction As SqlTransaction) As DataTable

        ' Runs inside stTransaction, so uncommitted changes made in that transaction are included.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable

        ' Validated before the command joins the transaction.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataTable
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Names become columns; none returns every row visible in the transaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" gives "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataTable
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' WHERE first, validated ORDER BY second, inside the caller's transaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Rejected clauses fail before anything is sent on the transaction.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataTable
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' String values use LIKE and other types '='.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' The type alone decides that a String is matched as a pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLike = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataTable
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' LIKE criteria and a validated ORDER BY inside stTransaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Every String is treated as a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Appended after WHERE and validated before the command is created.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get records
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long) As DataTable

        ' Returns the rows for one StateID as seen inside stTransaction.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction, _
        lngStateID As Long) As DataTable

        ' Filters by StateID and sorts by the validated clause within the transaction.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New DataTable("xStates")
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataTable: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, _
        stTransaction As SqlTransaction) As DataSet

        ' Fill runs inside stTransaction; the transaction is neither committed nor rolled back
        ' here.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet

        ' Validated before the command is created on the transaction.
        Try

            ' SELECT
            Dim cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Builds WHERE from parameter names; none returns all rows.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from the parameter name without its '@'.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' WHERE first, then a validated ORDER BY.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Appended after the criteria, as SQL requires.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' String values use LIKE, other types '='.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String becomes a LIKE pattern, with or without '%'.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New DataSet()
                    sdaAdapter.Fill(GetDataSetLike, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="strOrderBy">The ORDER BY clause.</param>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, _
        scConnection As SqlConnection, stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' LIKE criteria and a validated ORDER BY, filled into a DataSet inside stTransaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Every String value is treated as a pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Validated before anything is sent.
            cSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)
            ' Get data
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New DataSet()
                    sdaAdapter.Fill(GetDataSetLikeSort, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records from the "xStates" table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long) As DataSet

        ' The rows for one StateID, read inside stTransaction.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New DataSet()
                    sdaAdapter.Fill(GetDataSet, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetDataSet: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single records from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">StateID value.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(lngStateID)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long) As DataSet

        ' The same query as GetDataSet with connection, transaction and StateID.
        Try

            ' SELECT
            Const cSQL As String = "SELECT [StateID], [StateName] FROM [xStates] WHERE [StateID] = @StateID"
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' Assign parameters
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaAdapter.Fill(GetRecord, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecord(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' Same building rules as the other parameter overloads, run inside stTransaction.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' "@StateName" gives "[StateName] = @StateName".
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' The parameter objects join this command and cannot go to another call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New DataSet()
                    sdaAdapter.Fill(GetRecord, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets a single record from the 'xStates' table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="aspParams">Array of SqlParameter containing WHERE clause column names and values.</param>
    '''<returns>A DataSet object with a single populated DataTable object from the "xStates" table.</returns>
    ''' <exception cref="ApplicationException">Thrown if an error occured.</exception>
    ''' <remarks>This procedure is an alias for "GetDataSet(SqlParameter)" using a more generic
    ''' name so calling procedures do not have to change if the selection criteria changes.
    ''' This version allows connection and transaction reuse.</remarks>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, _
        ParamArray aspParams() As SqlParameter) As DataSet
        Dim cSQL As String
        Dim spParam As SqlParameter
        Dim lstWhere As New List(Of String)

        ' String values use LIKE, other types '='.
        Try

            ' SELECT
            cSQL = "SELECT [StateID], [StateName] FROM [xStates]"
            ' Do we have parameters?
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' If we have a string and the string contains a "%" character we are implying
                ' the use of the LIKE constraint with a parameter containing a compare value
                ' that includes a "%" wildcard character somewhere within the string value.
                If TypeOf spParam.Value Is String Then
                    ' Any String is matched as a LIKE pattern.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                cSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' Select rows
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' The parameters are bound to this command from here on.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New DataSet()
                    sdaAdapter.Fill(GetRecordLike, "xStates")
                End Using
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.GetRecord: Error retrieving data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Deletes the specified identity row from the <em>xStates</em> table.</summary>
    '''<param name="lngStateID">Identity value.</param>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Delete(lngStateID As Long)
        ' Removes the row with this StateID. When no row matches, nothing is deleted and no error
        ' is raised, since the count is not read.
        Try

            ' DELETE
            Const cSQL As String = "DELETE FROM [xStates] WHERE [StateID] = @StateID"
            ' Delete one and only one row
            Using scConnection As New SqlConnection(gConnectionString)
                ' Opened here and closed by the Using block, error path included.
                scConnection.Open()
                ' Assign parameters & delete row
                Using scCommand As New SqlCommand(cSQL, scConnection)
                    ' AddWithValue types the parameter as BigInt because lngStateID is a Long.
                    scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                    ' The affected count is not checked, so an unknown StateID passes silently.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Server errors such as a refused delete reach the caller wrapped here.
            Throw New ApplicationException( _
                "clsxStates.Delete: Error deleting data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Deletes the specified identity row from the <em>xStates</em> table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="lngStateID">Identity value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Delete(scConnection As SqlConnection, _
        lngStateID As Long)
        ' Runs on the caller's open connection. With a pending local transaction this throws,
        ' because the command carries none.
        Try

            ' DELETE
            Const cSQL As String = "DELETE FROM [xStates] WHERE [StateID] = @StateID"
            ' Delete one and only one row
            ' Assign parameters & delete row
            Using scCommand As New SqlCommand(cSQL, scConnection)
                ' BigInt is inferred from the Long.
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                ' Zero rows affected is not treated as an error.
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.Delete: Error deleting data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Deletes the specified identity row from the <em>xStates</em> table.</summary>
    '''<param name="scConnection">Parent connection.</param>
    '''<param name="stTransaction">Parent transaction.</param>
    '''<param name="lngStateID">Identity value.</param>
    '''<remarks>This version allows connection and transaction reuse.</remarks>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Sub Delete(scConnection As SqlConnection, _
        stTransaction As SqlTransaction, lngStateID As Long)
        ' Deletes inside stTransaction; the caller's rollback brings the row back.
        Try

            ' DELETE
            Const cSQL As String = "DELETE FROM [xStates] WHERE [StateID] = @StateID"
            ' Delete one and only one row
            ' Assign parameters & delete row
            Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)
                ' stTransaction must belong to scConnection.
                scCommand.Parameters.AddWithValue("@StateID", lngStateID)
                scCommand.ExecuteNonQuery()
            End Using

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxStates.Delete: Error deleting data from table ""xStates"": " & ex.Message, ex)
        End Try
    End Sub

    '''<summary>Gets a single for the "xStates" table from an existing table using the same criteria as procedure "GetDataRow".</summary>
    '''<param name="dtTable">DataTable from which rows are selected.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>
    ''' <para>A DataRow object from the "xStates" table; Nothing if not found.</para>
    ''' </returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, _
        ParamArray aspParams() As SqlParameter) As DataRow
        ' Filters rows already in memory with DataTable.Select, with no database call. The
        ' criteria therefore become a DataColumn filter expression, not SQL, and every value is
        ' written into that expression as text.
        Dim lstWhere As New List(Of String)
        Dim adrFound As DataRow()

        ' With no parameters the filter is empty and Select returns every row, so the first row of
        ' dtTable comes back. When nothing matches, the result is Nothing.
        Try

            ' Create WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' Checked for each criterion before any filtering.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Strings are quoted with single quotes doubled, so "Hawai'i" becomes StateName =
                ' 'Hawai''i' and the quote cannot end the literal early.
                If TypeOf spParam.Value Is String Then
                    ' Substring(1) strips exactly one leading '@', and the column name is written
                    ' unbracketed, unlike in the SQL builders.
                    lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating a Boolean gives "True" or "False", so the filter compares
                    ' against the quoted text 'True' or 'False'.
                    lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' InvariantCulture keeps '.' as the decimal separator whatever the machine
                    ' locale, so a Decimal 12.5 is written as "= 12.5" and never "= 12,5". Strings
                    ' never reach this branch, because they are caught first.
                    lstWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type, DBNull included, is refused rather than skipped, so an
                    ' unsupported criterion can never widen the match to more rows.
                    Throw New ApplicationException( _
                        "Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Find rows
            adrFound = dtTable.Select(String.Join(" AND ", lstWhere.ToArray()))
            ' Found?
            If adrFound Is Nothing OrElse adrFound.Length = 0 Then
                ' No
                LookupDataRowFromTable = Nothing
            Else
                ' Get datarow
                LookupDataRowFromTable = adrFound(0)
            End If

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' dtTable is only read; a failure leaves it unchanged and arrives wrapped here.
            Throw New ApplicationException( _
                "clsxStates.LookupDataRowFromTable: Error filtering data in table ""xStates"": " & ex.Message, ex)
        End Try
    End Function

    '''<summary>Gets multiple records for the "xStates" table from an existing table using the same criteria as procedure "GetDataTable".</summary>
    '''<param name="dtTable">DataTable from which rows are selected.</param>
    '''<param name="aspParams">Array of SqlParameters to be used as selection criteria.</param>
    '''<returns>
    ''' <para>A DataTable object from the "xStates" table.</para>
    ''' </returns>
    '''<exception cref="ApplicationException">Thrown if an error occured.</exception>
    Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, _
        ParamArray aspParams() As SqlParameter) As DataTable
        ' Builds the same filter expression as LookupDataRowFromTable and reads dtTable only; it
        ' makes no database call.
        Dim lstWhere As New List(Of String)
        Dim adrFound As DataRow()
        Dim drRow As DataRow

        ' The result table is created before filtering, so the function never returns Nothing.
        Try
            ' Init
            LookupDataTableFromTable = dtTable.Clone()
            ' Create WHERE clause
            For Each spParam As SqlParameter In aspParams
                ' Checked before the filter is used.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Single quotes in String values are doubled so the literal cannot end early.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant formatting keeps '.' as the decimal separator on every locale.
                    lstWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Unsupported types, DBNull included, stop the lookup instead of being
                    ' ignored.
                    Throw New ApplicationException( _
                        "Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Find rows
            adrFound = dtTable.Select(String.Join(" AND ", lstWhere.ToArray()))
            ' Found anything?
            If adrFound IsNot Nothing Then
                ' Import
                For Each drRow In adrFound
                    LookupDataTableFromTable.ImportRow(drRow)
                Next
            End If

            ' CATCH - Wrap exception with procedure identifier
        Catch exThread As Threading.ThreadAbortException
            ' Re-throw without wrapping
            Throw
        Catch ex As Exception
            ' Filter syntax errors from DataTable.Select are wrapped here with the method name.
            Throw New ApplicationException( _
                "clsxStates.LookupDataTableFromTable: Error filtering data in table ""xStates"": " & ex.Message, ex)
        End Try
    End Function
End Class
