Imports System.Data.SqlClient

''' <summary>
''' Declared NotInheritable with only Shared members and no fields, so nothing is kept between
''' calls. The only outside value any member reads is ApplicationVariables.gConnectionString, and
''' only the overloads that open their own connection read it. Friend scope limits callers to this
''' assembly.
''' </summary>
Friend NotInheritable Class clsiBookingSchedule

#Region "Insert Function"

    ''' <summary>
    ''' Insert new record in table and return Identity Value
    ''' </summary>
    ''' <returns>Identity Value</returns>
    Friend Shared Function Insert(ByVal dtBookingDateTime As DateTime, _
                                  ByVal decContactID As Decimal, _
                                  ByVal dtBookingReturnDate As DateTime, _
                                  ByVal blnBookingIsReturn As Boolean, _
                                  ByVal decBookingEnteredBy As Decimal, _
                                  ByVal blnBookingIsCancelled As Boolean, _
                                  ByVal decJobID As System.Nullable(Of Decimal), _
                                  ByVal blnBookingIsComplete As Boolean) As Decimal

        ' The INSERT and the identity read run as two separate commands on one connection that
        ' stays open across both. The identity query only reports the new row's value because it
        ' runs in the same session right after the insert, so both command blocks must stay inside
        ' the same cnL block and in this order.
        Try
            ' BookingID is left out of the column list so that the server assigns it. The @-names
            ' in VALUES are bound below as SqlParameter objects, so none of the argument values
            ' becomes part of the statement text.
            Dim strSQL As String = "INSERT INTO [iBookingSchedule] " & _
                "([BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete)"

            ' create database connection and insert record
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened explicitly because ExecuteNonQuery and ExecuteScalar, unlike
                ' SqlDataAdapter.Fill, do not open a closed connection themselves and would throw
                ' InvalidOperationException.
                cnL.Open()

                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' SqlDbType.DateTime holds nothing earlier than the year 1753 and rounds to
                    ' steps of about three milliseconds. An unset DateTime argument
                    ' (DateTime.MinValue) therefore fails when the command executes, and the
                    ' failure reaches the caller as the wrapped ApplicationException.
                    cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                    cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    ' A DateTime value is always sent for BookingReturnDate, even when
                    ' blnBookingIsReturn is False, because this overload has no way to send NULL
                    ' for that column.
                    cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                    ' Bit parameters carry the Boolean as 1 for True and 0 for False.
                    cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                    cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                    cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                    ' A JobID without a value is sent as DBNull.Value so the column is stored as
                    ' SQL NULL. If the parameter's Value were left as Nothing instead, SqlClient
                    ' would treat @JobID as not supplied and the statement would fail.
                    If decJobID.HasValue = False Then
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        ' Boxing a Nullable(Of Decimal) that has a value yields a plain Decimal,
                        ' so the parameter receives the number itself; a JobID of 17 is sent as
                        ' 17.
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                    End If
                    cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                    ' The affected-row count returned by ExecuteNonQuery is discarded. A
                    ' constraint or conversion failure raises a SqlException here instead, and the
                    ' identity read below is then skipped.
                    cmL.ExecuteNonQuery()
                End Using

                ' Retrieve the ID of the record we just inserted
                Dim decID As Decimal
                ' @@Identity returns the last identity value generated in this session. That is
                ' why it is read by a second command on the same cnL immediately after the insert,
                ' rather than on a new connection, which would report its own session's value.
                Using cmL As New SqlClient.SqlCommand("SELECT @@Identity", cnL)
                    ' ExecuteScalar returns Object, and the assignment relies on implicit
                    ' conversion to Decimal, so a result of 1051 becomes 1051D. A DBNull result,
                    ' which occurs when the session has generated no identity, cannot convert and
                    ' throws InvalidCastException, which the outer Catch wraps.
                    decID = cmL.ExecuteScalar
                End Using
                ' return Identity
                Insert = decID

                ' Close returns the physical connection to the ADO.NET pool. The enclosing Using
                ' also closes it on every exit, including the exception path where this line is
                ' skipped.
                cnL.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown with its original type instead of being wrapped.
            ' This Catch must stay above the general one because VB tests Catch clauses in the
            ' order written.
            Throw
        Catch ex As Exception
            ' Every other failure, including a SqlException from the server or the
            ' InvalidCastException from the identity conversion, becomes an ApplicationException
            ' whose message starts with the class and method name and whose InnerException is the
            ' original. A caller that catches SqlException directly will therefore not see it.
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert new record in table
    ''' </summary>
    Friend Shared Sub Insert(ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)

        ' Inserts a booking with a BookingID chosen by the caller and returns nothing. The
        ' statement turns IDENTITY_INSERT ON for iBookingSchedule around the insert, in the fresh
        ' connection this method opens.
        Try
            ' IDENTITY_INSERT is a session setting that applies only to statements after it, so
            ' ON, the INSERT and OFF travel as one batch on one command. SQL Server allows it ON
            ' for only one table per session at a time, and setting it requires ownership of the
            ' table or ALTER permission on it.
            Dim strSQL As String = "SET IDENTITY_INSERT [iBookingSchedule] ON; INSERT INTO [iBookingSchedule] " & _
                "([BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingID, @BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete); SET IDENTITY_INSERT [iBookingSchedule] OFF"

            ' create database connection and insert record
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened before the batch runs; the IDENTITY_INSERT setting exists only in this
                ' connection's session, which is disposed at End Using.
                cnL.Open()

                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' The caller's decBookingID becomes the row's key. If it is larger than the
                    ' table's current identity value, SQL Server moves the identity forward to it.
                    ' For example, if the last generated BookingID was 120 and 500 is inserted
                    ' here, the next server-assigned BookingID is 501.
                    cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                    cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                    cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                    cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                    cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                    If decJobID.HasValue = False Then
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                    End If
                    cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                    ' No identity is read back because the caller chose the key, so this Sub
                    ' returns nothing. That is what separates it from the Function overload that
                    ' takes the same column arguments without BookingID.
                    cmL.ExecuteNonQuery()
                End Using

                cnL.Close()
            End Using
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert new record in table with Existing SqlConnection Object and return Identity Value
    ''' </summary>
    ''' <returns>Identity Value</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal dtBookingDateTime As DateTime, _
                                  ByVal decContactID As Decimal, _
                                  ByVal dtBookingReturnDate As DateTime, _
                                  ByVal blnBookingIsReturn As Boolean, _
                                  ByVal decBookingEnteredBy As Decimal, _
                                  ByVal blnBookingIsCancelled As Boolean, _
                                  ByVal decJobID As System.Nullable(Of Decimal), _
                                  ByVal blnBookingIsComplete As Boolean) As Decimal

        ' Runs on the caller's connection and leaves it as it was. scConnection must already be
        ' open because ExecuteNonQuery does not open it, and this method neither closes nor
        ' disposes it.
        Try
            Dim strSQL As String = "INSERT INTO [iBookingSchedule] " & _
                "([BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete)"

            ' insert record

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                ' If scConnection has a pending local transaction, this command, which has no
                ' Transaction set, is rejected by SqlClient with InvalidOperationException;
                ' callers holding a transaction use the overload that takes stTransaction.
                cmL.ExecuteNonQuery()
            End Using

            ' Retrieve the ID of the record we just inserted
            Dim decID As Decimal
            ' The identity read goes through the same scConnection, which keeps it in the session
            ' of the insert. Any identity-generating statement the caller runs on this connection
            ' afterwards replaces the value @@Identity reports, so it is read here at once.
            Using cmL As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                decID = cmL.ExecuteScalar
            End Using
            ' return Identity
            Insert = decID
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert new record in table with existing SQLConnection Object
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)

        ' Unlike the own-connection overload, this statement does not switch IDENTITY_INSERT. An
        ' explicit BookingID is therefore accepted only if the caller has already run SET
        ' IDENTITY_INSERT [iBookingSchedule] ON in scConnection's session, and the caller switches
        ' it off again afterwards.
        Try
            Dim strSQL As String = "INSERT INTO [iBookingSchedule] " & _
                "([BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingID, @BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete)"

            ' insert record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The explicit key follows the same rule as in the own-connection overload: a
                ' BookingID above the current identity value becomes the new starting point for
                ' server-assigned keys.
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                ' Nothing is returned or read back. A rejected BookingID surfaces here as a
                ' SqlException and is wrapped by the Catch below.
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert new record in table with Existing SqlConnection Object and SqlTransaction Object and return Identity Value
    ''' </summary>
    ''' <returns>Identity Value</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
                                  ByVal stTransaction As SqlClient.SqlTransaction, _
                                  ByVal dtBookingDateTime As DateTime, _
                                  ByVal decContactID As Decimal, _
                                  ByVal dtBookingReturnDate As DateTime, _
                                  ByVal blnBookingIsReturn As Boolean, _
                                  ByVal decBookingEnteredBy As Decimal, _
                                  ByVal blnBookingIsCancelled As Boolean, _
                                  ByVal decJobID As System.Nullable(Of Decimal), _
                                  ByVal blnBookingIsComplete As Boolean) As Decimal

        ' Both commands carry stTransaction, which must be the transaction begun on scConnection.
        ' The row becomes permanent only when the caller commits, and a rollback removes it. The
        ' identity value it consumed is not given back by a rollback, so the next insert gets a
        ' higher BookingID.
        Try
            Dim strSQL As String = "INSERT INTO [iBookingSchedule] " & _
                "([BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete)"

            ' insert record

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                cmL.ExecuteNonQuery()
            End Using

            ' Retrieve the ID of the record we just inserted
            Dim decID As Decimal
            ' The @@Identity query also carries stTransaction, because once a connection has a
            ' pending local transaction, SqlClient rejects any command on it whose Transaction is
            ' not set.
            Using cmL As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                decID = cmL.ExecuteScalar
            End Using
            ' return Identity
            Insert = decID
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert new record in table with existing SQLConnection Object and SqlTransaction Object
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)

        ' This is the explicit-key insert enlisted in stTransaction. IDENTITY_INSERT is again left
        ' to the caller, and a rollback by the caller removes the row.
        Try
            Dim strSQL As String = "INSERT INTO [iBookingSchedule] " & _
                "([BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete]) " & _
                "VALUES " & _
                "(@BookingID, @BookingDateTime, @ContactID, " & _
                "@BookingReturnDate, @BookingIsReturn, " & _
                "@BookingEnteredBy, @BookingIsCancelled, " & _
                "@JobID, @BookingIsComplete)"

            ' insert record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                ' A failure here is only wrapped and rethrown; this method neither commits nor
                ' rolls back stTransaction, so the caller decides what happens to the transaction.
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Insert: Error inserting record to table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Update Function"

    ''' <summary>
    ''' Update existing record in database
    ''' </summary>
    Friend Shared Sub Update(ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)


        ' Overwrites every non-key column of the row whose BookingID equals decBookingID. A caller
        ' changing one field must therefore pass the current values of all the others. BookingID
        ' itself only selects the row and is never changed.
        Try
            Dim strSQL As String = "UPDATE [iBookingSchedule] SET " & _
                "[BookingDateTime] = @BookingDateTime, " & _
                "[ContactID] = @ContactID, " & _
                "[BookingReturnDate] = @BookingReturnDate, " & _
                "[BookingIsReturn] = @BookingIsReturn, " & _
                "[BookingEnteredBy] = @BookingEnteredBy, " & _
                "[BookingIsCancelled] = @BookingIsCancelled, " & _
                "[JobID] = @JobID, " & _
                "[BookingIsComplete] = @BookingIsComplete " & _
                "WHERE [BookingID] = @BookingID"

            ' create database connection and update record
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened explicitly because ExecuteNonQuery requires an open
                ' connection; it is closed again by the Close below or by End Using.
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' @BookingID is added first, but SqlClient binds parameters by name, so the
                    ' order of Add calls does not need to follow the placeholders in strSQL.
                    cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                    cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                    cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                    cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                    cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                    ' A JobID without a value clears JobID on the row to NULL; it does not leave
                    ' the stored value alone.
                    If decJobID.HasValue = False Then
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                    Else
                        cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                    End If
                    cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                    ' A decBookingID that matches no row updates nothing and raises no error. The
                    ' affected-row count that would show this is discarded.
                    cmL.ExecuteNonQuery()
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update existing record in database based on params
    ''' </summary>
    Friend Shared Sub Update(ByVal decBookingID As Decimal, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Declared outside the Try, the list collects one "column = @param" assignment per
        ' parameter, and these are joined into the SET clause below.
        Dim strSQL As String
        Dim aListParameters As New List(Of String)

        Try
            ' Each SqlParameter supplies both a column to change and its new value. Only the
            ' columns named by the parameters are written, so this overload changes a few fields
            ' without sending the rest.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without a leading '@' is refused before any SQL is built. The name serves
                ' both as the placeholder in strSQL and, with '@' removed, as the column name.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@', so '@ContactID' yields [ContactID] =
                ' @ContactID. The column name is taken as written, so it must match a column of
                ' iBookingSchedule; any other name makes the server reject the statement.
                aListParameters.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' With parameters @ContactID and @BookingIsCancelled the text becomes UPDATE
            ' [iBookingSchedule] SET [ContactID] = @ContactID, [BookingIsCancelled] =
            ' @BookingIsCancelled WHERE [BookingID] = @BookingID. With no parameters the SET list
            ' is empty, the server rejects the text, and the caller receives an
            ' ApplicationException.
            strSQL = "UPDATE [iBookingSchedule] SET " & String.Join(", ", aListParameters.ToArray()) & " " & _
                "WHERE [BookingID] = @BookingID"

            ' create database connection and update record
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened here because ExecuteNonQuery needs an open connection; everything before
                ' this line runs without touching the server, so a bad parameter name fails fast.
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' This method adds the key parameter itself, so callers do not include
                    ' @BookingID in aspParams; if they did, the key column would also be listed in
                    ' the SET clause.
                    cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    ' AddRange attaches the caller's own SqlParameter objects. A SqlParameter can
                    ' belong to only one SqlParameterCollection, and these stay attached to cmL's
                    ' collection after the call, so passing the same instances to a second call
                    ' throws ArgumentException, which is wrapped.
                    cmL.Parameters.AddRange(aspParams)
                    ' Values go to the server with whatever SqlDbType the caller set, or that
                    ' SqlClient inferred from each Value, since this method sets no types on the
                    ' caller's parameters.
                    cmL.ExecuteNonQuery()
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update existing record in database with existing SqlConnection Object
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)


        ' This is the same full-row overwrite as the own-connection overload, run on the caller's
        ' scConnection. The connection must be open, stays open, and must have no pending
        ' transaction, because this command sets none.
        Try
            Dim strSQL As String = "UPDATE [iBookingSchedule] SET " & _
                "[BookingDateTime] = @BookingDateTime, " & _
                "[ContactID] = @ContactID, " & _
                "[BookingReturnDate] = @BookingReturnDate, " & _
                "[BookingIsReturn] = @BookingIsReturn, " & _
                "[BookingEnteredBy] = @BookingEnteredBy, " & _
                "[BookingIsCancelled] = @BookingIsCancelled, " & _
                "[JobID] = @JobID, " & _
                "[BookingIsComplete] = @BookingIsComplete " & _
                "WHERE [BookingID] = @BookingID"

            ' update record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                ' As with the other Update overloads, a missing row is not an error; callers that
                ' need to know can check first with GetDataRow(scConnection, decBookingID).
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update existing record in database with existing SqlConnection Object based on params
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal decBookingID As Decimal, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)


        ' Builds the SET list from aspParams exactly as the own-connection overload does and runs
        ' it on scConnection without opening or closing it.
        Dim strSQL As String
        Dim aListParameters As New List(Of String)

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' '@JobID' gives [JobID] = @JobID, so a parameter whose Value is DBNull.Value sets
                ' that column to NULL.
                aListParameters.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE clause is fixed to the key, so one call changes at most the rows with that
            ' BookingID. For a single @BookingIsComplete parameter the text is UPDATE
            ' [iBookingSchedule] SET [BookingIsComplete] = @BookingIsComplete WHERE [BookingID] =
            ' @BookingID.
            strSQL = "UPDATE [iBookingSchedule] SET " & String.Join(", ", aListParameters.ToArray()) & " " & _
                "WHERE [BookingID] = @BookingID"

            ' update record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                ' The caller's parameters are attached after @BookingID. Because each one can sit
                ' in only one collection, every call needs newly created SqlParameter objects.
                cmL.Parameters.AddRange(aspParams)
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update existing record in database with Existing SqlConnection Object and SqlTransaction Object
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal decBookingID As Decimal, _
                             ByVal dtBookingDateTime As DateTime, _
                             ByVal decContactID As Decimal, _
                             ByVal dtBookingReturnDate As DateTime, _
                             ByVal blnBookingIsReturn As Boolean, _
                             ByVal decBookingEnteredBy As Decimal, _
                             ByVal blnBookingIsCancelled As Boolean, _
                             ByVal decJobID As System.Nullable(Of Decimal), _
                             ByVal blnBookingIsComplete As Boolean)


        ' This full-row overwrite is enlisted in stTransaction, which must belong to scConnection.
        ' Other sessions see the change only after the caller commits, subject to their isolation
        ' level, and a rollback undoes it.
        Try
            Dim strSQL As String = "UPDATE [iBookingSchedule] SET " & _
                "[BookingDateTime] = @BookingDateTime, " & _
                "[ContactID] = @ContactID, " & _
                "[BookingReturnDate] = @BookingReturnDate, " & _
                "[BookingIsReturn] = @BookingIsReturn, " & _
                "[BookingEnteredBy] = @BookingEnteredBy, " & _
                "[BookingIsCancelled] = @BookingIsCancelled, " & _
                "[JobID] = @JobID, " & _
                "[BookingIsComplete] = @BookingIsComplete " & _
                "WHERE [BookingID] = @BookingID"

            ' update record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                cmL.Parameters.Add("@BookingDateTime", SqlDbType.DateTime).Value = dtBookingDateTime
                cmL.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                cmL.Parameters.Add("@BookingReturnDate", SqlDbType.DateTime).Value = dtBookingReturnDate
                cmL.Parameters.Add("@BookingIsReturn", SqlDbType.Bit).Value = blnBookingIsReturn
                cmL.Parameters.Add("@BookingEnteredBy", SqlDbType.Decimal).Value = decBookingEnteredBy
                cmL.Parameters.Add("@BookingIsCancelled", SqlDbType.Bit).Value = blnBookingIsCancelled
                If decJobID.HasValue = False Then
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = System.DBNull.Value
                Else
                    cmL.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                End If
                cmL.Parameters.Add("@BookingIsComplete", SqlDbType.Bit).Value = blnBookingIsComplete
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update existing record in database with Existing SqlConnection Object and SqlTransaction Object based on aspParams
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal decBookingID As Decimal, _
                             ByVal ParamArray aspParams() As SqlClient.SqlParameter)


        ' This partial update runs inside the caller's transaction. The column list comes from
        ' aspParams and the key from decBookingID, and the command is bound to both scConnection
        ' and stTransaction.
        Dim strSQL As String
        Dim aListParameters As New List(Of String)

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' The text has the same shape as the other param-based updates. One @BookingDateTime
            ' parameter gives SET [BookingDateTime] = @BookingDateTime WHERE [BookingID] =
            ' @BookingID.
            strSQL = "UPDATE [iBookingSchedule] SET " & String.Join(", ", aListParameters.ToArray()) & " " & _
                "WHERE [BookingID] = @BookingID"

            ' update record
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                cmL.Parameters.AddRange(aspParams)
                ' A failure leaves stTransaction as the server left it; this method neither
                ' commits nor rolls back.
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Update: Error updating record in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Select Functions"

#Region "First Record"

    ''' <summary>
    ''' Fetch First Record as DataRow
    ''' </summary>
    ''' <returns>DataRow</returns>
    Friend Shared Function GetDataRow() As DataRow

        ' Stays Nothing when the table is empty, and that is what the caller receives in that
        ' case.
        Dim drL As DataRow = Nothing

        Try
            ' No ORDER BY is given, so the server chooses which row comes first. The result is
            ' simply the first row Fill receives, not necessarily the lowest or newest BookingID.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' The adapter runs the whole SELECT and loads every row of the table into dtL,
                    ' even though only the first is kept.
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Using dtL As New DataTable("iBookingSchedule")
                            daL.Fill(dtL)
                            If dtL.Rows.Count > 0 Then
                                drL = dtL.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        ' The row is returned after the connection has been closed, so it holds a disconnected
        ' copy of the data; nothing in this class writes a changed DataRow back to the table.
        Return drL

    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Parameters
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' Each parameter adds one equality test, and the tests are joined with AND, so a row
            ' must match every supplied value; this code never combines tests with OR.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so '@ContactID' becomes the column
                ' [ContactID]. This differs from the TrimStart used by the partial updates only
                ' for names that also end in '@'.
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE clause is added, and the call behaves like GetDataRow()
            ' with no arguments, returning whichever row of the whole table comes first.
            If aListParameters.Count > 0 Then
                ' For @ContactID = 12 and @BookingIsReturn = True the text ends WHERE [ContactID]
                ' = @ContactID AND [BookingIsReturn] = @BookingIsReturn. A parameter whose Value
                ' is DBNull.Value matches no row, because under the default ANSI_NULLS ON setting
                ' NULL = NULL is not true.
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' The same SqlParameter objects that named the columns now supply the values,
                    ' so the names in strSQL and in cmL.Parameters match by construction.
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Using dtL As New DataTable("iBookingSchedule")
                            daL.Fill(dtL)
                            If dtL.Rows.Count > 0 Then
                                drL = dtL.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Parameters Like
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRowLike( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The choice between LIKE and = depends on the runtime type of each parameter's
                ' Value, not on its SqlDbType. A String value gets LIKE; every other value,
                ' including Nothing and DBNull.Value, gets =.
                If TypeOf spParam.Value Is String Then
                    ' LIKE matches patterns only where the caller puts wildcards in the value.
                    ' '1%' matches anything starting with 1, '_' stands for one character, and a
                    ' value without wildcards acts as an equality test. A literal % or _ must be
                    ' escaped by the caller, for example as [%].
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Dates, numbers and Booleans are compared exactly, so a Boolean False for
                    ' @BookingIsCancelled filters the bit column on 0.
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' No wildcard is added to any value, so GetDataRowLike with one Integer
                    ' parameter @ContactID = 5 sends the same query as GetDataRow with that
                    ' parameter.
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Using dtL As New DataTable("iBookingSchedule")
                            daL.Fill(dtL)
                            If dtL.Rows.Count > 0 Then
                                drL = dtL.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow based on Primary Key(s)
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal decBookingID As Decimal) As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' AddWithValue infers SqlDbType.Decimal from the Decimal argument, which
                    ' matches the explicit Decimal type the insert and update overloads give
                    ' @BookingID.
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Using dtL As New DataTable("iBookingSchedule")
                            daL.Fill(dtL)
                            ' The WHERE clause matches the key, so dtL holds at most one row when
                            ' BookingID is unique. Nothing is returned when no row has that ID,
                            ' for example after Delete(decBookingID).
                            If dtL.Rows.Count > 0 Then
                                drL = dtL.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

#End Region

#Region "DataTable"

    ''' <summary>
    ''' Fetch All Record as DataTable
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable() As DataTable

        ' Loads the entire table into memory in one round trip; with no filter or paging, the cost
        ' grows with the number of rows.
        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        ' The table is created with the name iBookingSchedule and kept out of a
                        ' Using block because it is handed to the caller, who owns it from then
                        ' on.
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        ' Returning from inside the nested Using blocks disposes the adapter and
                        ' the command and closes the connection on the way out, so the caller
                        ' receives a DataTable with no live connection behind it.
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' Nothing, an empty string and a string of only spaces all count as no sort, because the
        ' test is String.IsNullOrWhiteSpace.
        Try
            ' strOrderBy is appended to the statement text exactly as given; it is not a
            ' parameter. It must be a complete T-SQL ORDER BY list, for example "[BookingDateTime]
            ' DESC, [BookingID]". An empty string leaves out the ORDER BY.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        ' Fill adds rows in the order the server sends them, so dtL.Rows keeps the
                        ' requested sort until the caller re-sorts it, for example through a
                        ' DataView.
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        ' Returns every row that matches all the parameters, or an empty table with the nine
        ' columns when none match; with no parameters it returns the whole table.
        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The name-to-column rule is the same as in GetDataRow: '@JobID' filters on
                ' [JobID], and a parameter named after no column makes the server report an
                ' invalid column name.
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' The parameters whose names built the WHERE text are the ones bound here, so
                    ' each value is compared with the type the caller gave it, and the server
                    ' converts it to the column's type where it can.
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters and Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        ' Applies the same filter as GetDataTable(aspParams) and appends the caller's ORDER BY
        ' text after the WHERE clause.
        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' ORDER BY is added last because T-SQL requires it after WHERE. With @ContactID = 12
            ' and strOrderBy "[BookingDateTime] DESC", the text ends WHERE [ContactID] =
            ' @ContactID ORDER BY [BookingDateTime] DESC.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLike( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        ' This filter is mixed: String-valued parameters use LIKE, all others use =, and all tests
        ' are joined with AND.
        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' None of the nine selected columns holds text, so a String value makes the server
                ' convert the column to text before matching. How a column turns into text depends
                ' on its declared type. For a ContactID column without decimal places, the String
                ' "1%" matches ContactID 1, 12 and 150.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' Binding happens after the text is complete, so every placeholder produced by
                    ' the loop has a matching parameter.
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like and Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        ' Combines the LIKE/= filter of GetDataTableLike with an optional ORDER BY.
        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Sorting applies after the mixed filter. With Nothing or whitespace for strOrderBy,
            ' rows come back in whatever order the server chooses.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s)
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable(ByVal decBookingID As Decimal) As DataTable

        ' This key lookup returns a DataTable rather than a DataRow. A missing ID yields a table
        ' with zero rows, so callers test Rows.Count instead of checking for Nothing.
        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s) and Sort Expression
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal decBookingID As Decimal) As DataTable

        Try
            ' The ORDER BY follows a WHERE on the key, so it has no visible effect on a one-row
            ' result. It must still be valid T-SQL, or the whole query fails.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        Return dtL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet"

    ''' <summary>
    ''' Fetch All Record as DataSet
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet() As DataSet

        ' Runs the same unfiltered SELECT as GetDataTable(), but Fill puts the rows into a table
        ' it creates inside a new DataSet.
        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        ' Fill creates the table and names it iBookingSchedule, so callers read
                        ' dsL.Tables("iBookingSchedule") or dsL.Tables(0). An empty result still
                        ' creates the table with its columns.
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        Try
            ' This is the sorted form of GetDataSet(). The order is fixed when Fill loads the rows
            ' and is kept by the DataSet's table.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' As in the DataTable form, the caller's parameters both named the columns in
                    ' strSQL and supply their values here; with no parameters the DataSet holds
                    ' the whole table.
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters and Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Filters first, then sorts. For @BookingIsCancelled = False and strOrderBy
            ' "[BookingDateTime]", the DataSet's table holds rows whose BookingIsCancelled is 0,
            ' earliest BookingDateTime first.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLike( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The type test per parameter works as in GetDataRowLike. A Boolean False is sent
                ' as = @name and filters the bit column exactly, while the String "False" would
                ' use LIKE against the column converted to text.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like and Sort Expression
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Builds the WHERE clause completely before the ORDER BY is appended, so the sort text
            ' never lands between two filter tests.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataSet based on Primary Key(s)
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet(ByVal decBookingID As Decimal) As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    ' This is the key lookup wrapped in a DataSet. dsL.Tables("iBookingSchedule")
                    ' exists with zero rows or the matching row.
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataSet based on Primary Key(s) and Sort Expression
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal decBookingID As Decimal) As DataSet

        Try
            ' The key is bound as a parameter, while the sort text is joined into the statement
            ' after the space that ends the WHERE literal.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet - Select Single Record"

    ''' <summary>
    ''' Fetch DataSet Record filtered by Primary Keys(s)
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord(ByVal decBookingID As Decimal) As DataSet

        ' Runs the same key query as GetDataSet(decBookingID) and returns the same shape; the two
        ' differ only in the method name reported in an error message.
        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        ' The returned DataSet holds one table named iBookingSchedule, with no row
                        ' when decBookingID is absent.
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' Applies the same filter as GetDataSet(aspParams): equality on every parameter,
            ' joined with AND, and the whole table when none are given.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters Like
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecordLike( _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Builds the same mixed LIKE/= filter as GetDataSetLike(aspParams) and returns the
                ' same DataSet shape.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddRange(aspParams)
                    Using daL As New SqlClient.SqlDataAdapter(cmL)
                        Dim dsL As New DataSet
                        daL.Fill(dsL, "iBookingSchedule")
                        Return dsL
                    End Using
                End Using
                cnL.Close()
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Select with Existing SqlConnection Object"

#Region "First Record"

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' Fill opens scConnection itself if it is closed and closes it again afterwards, but
            ' leaves an open connection open, so this overload works with either state and returns
            ' the connection to the state it found.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        ' If scConnection has a pending transaction, SqlClient rejects this
                        ' command because it sets none; callers in that situation use the overload
                        ' that takes stTransaction.
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object and Parameters
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' Builds the AND-joined equality filter exactly as the own-connection overload does;
            ' only the connection the SELECT runs on differs.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Binding the caller's SqlParameter objects ties them to this command's
                ' collection, so the same instances cannot be passed again, even to a different
                ' overload.
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object and Parameters Like
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRowLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values get LIKE and all others get =. The first matching row is returned
                ' in server order, since no ORDER BY is added.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow based on Primary Key(s) and with  Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                ' This key lookup runs on the caller's connection. It returns Nothing when
                ' decBookingID has no row and leaves the connection open or closed as Fill found
                ' it.
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

#End Region

#Region "DataTable"

    ''' <summary>
    ''' Fetch All Record as DataTable with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection) _
                    As DataTable

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' After Fill the loaded rows no longer depend on scConnection, so the caller may close
            ' it as soon as the call returns.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Sort Expression and with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection) As DataTable

        Try
            ' The ORDER BY text follows "FROM [iBookingSchedule] ", whose trailing space separates
            ' the two parts; Nothing or whitespace leaves the query unsorted.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters and Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Fill runs the filtered SELECT on scConnection. An empty match gives an empty table
            ' with the columns, never Nothing.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters, Sort Expression  and with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause, so the result is filtered first. For strOrderBy
            ' "[JobID], [BookingID]", rows are grouped by JobID, with NULL JobIDs first, since SQL
            ' Server sorts NULL lowest in ascending order.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like and with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A String value switches this parameter to LIKE, while an Integer 0 for
                ' @BookingIsComplete stays an exact = test against the bit column.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like, Sort Expression and with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Only the server checks the sort expression, so a column name that is not in
            ' iBookingSchedule fails the whole query, and the Catch reports the failure as
            ' ApplicationException.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s) and with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataTable

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                ' @BookingID is the only parameter and is created fresh here, so repeated calls
                ' with the same ID avoid the one-collection rule that applies to caller-supplied
                ' parameters.
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s) and Sort Expression and Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataTable

        Try
            ' Applies the WHERE on the key, then the optional ORDER BY, separated by the space
            ' that ends the WHERE literal.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet"

    ''' <summary>
    ''' Fetch All Record as DataSet with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"
            ' Fill runs on scConnection as in the other connection overloads, and the DataSet
            ' created here is handed to the caller, who owns it.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Sort Expression with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection) _
                    As DataSet

        Try
            ' Nothing or whitespace in strOrderBy gives the unsorted form, which is the same as
            ' GetDataSet(scConnection).
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Each parameter's name selects the column and its value the match, joined with AND.
            ' No parameters returns every row in the DataSet's table.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters and Sort Expression  with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The sort is appended only after the filter is complete, so the ORDER BY is always
            ' the last clause of the statement.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE with whatever wildcards the caller supplied; non-strings
                ' use =.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like and Sort Expression with Existing SqlConnection Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' With an empty filter and strOrderBy "[BookingID] DESC", this returns every row,
            ' highest BookingID first.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataSet based on Primary Key(s) and with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key query runs on the caller's connection; the DataSet's table has zero rows
                ' when the ID is absent.
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataSet based on Primary Key(s) and Sort Expression with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataSet

        Try
            ' The sort text is joined after the key test; for a single matching row it has no
            ' visible effect, but invalid text still fails the query.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet - Select Single Record"

    ''' <summary>
    ''' Fetch DataSet Record filtered by Primary Keys(s) with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal decBookingID As Decimal) _
                    As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Gives the same result as GetDataSet(scConnection, decBookingID); only the method
            ' name in an error message differs.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Builds the equality filter from aspParams as the other GetRecord overloads do, then
            ' runs it on scConnection.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters Like with Existing SqlConnection Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The LIKE/= choice follows each Value's runtime type, as in the other Like
                ' overloads.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#Region "Select with Existing SqlConnection Object and SqlTransaction Object "

#Region "First Record"

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' Because the SELECT runs inside stTransaction, it sees rows this transaction has
            ' inserted or changed but not yet committed. Any locks it takes follow the isolation
            ' level the caller chose when beginning the transaction.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object, Existing SqlTransaction Object and Parameters
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The filter text is built exactly as in the overloads without a transaction; only the
            ' command's enlistment differs.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow with Existing SqlConnection Object, Existing SqlTransaction Object and Parameters Like
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    Friend Shared Function GetDataRowLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE and others =, read inside the caller's transaction, so
                ' uncommitted changes made by this transaction are included.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL
    End Function

    ''' <summary>
    ''' Fetch First Record as DataRow based on Primary Key(s) with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal decBookingID As Decimal) _
                    As DataRow

        Dim drL As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' After the transactional Insert, passing its returned identity as decBookingID reads
            ' the new row back before the caller commits.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Using dtL As New DataTable("iBookingSchedule")
                        daL.Fill(dtL)
                        If dtL.Rows.Count > 0 Then
                            drL = dtL.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataRow: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

#End Region

#Region "DataTable"

    ''' <summary>
    ''' Fetch All Record as DataTable with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction) _
                    As DataTable

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            ' scConnection must be the connection stTransaction was begun on, because SqlClient
            ' rejects a command whose transaction belongs to another connection.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Sort Expression,  with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        Try
            ' The sort text is joined after the FROM clause; the rows are read inside
            ' stTransaction and ordered by the server.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The filtered rows include this transaction's uncommitted changes. Other sessions'
            ' changes are seen according to the isolation level.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters and Sort Expression, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The ORDER BY is appended last and read inside the transaction; Nothing or whitespace
            ' leaves it out.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The mixed LIKE/= filter runs within stTransaction; the parameters become
                ' attached to this command's collection.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataTable with Parameters Like and Sort Expression, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataTable

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The filter and sort are built as in GetDataTableLikeSort, and the command is
            ' enlisted in stTransaction.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s), with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTable( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal decBookingID As Decimal) _
                    As DataTable

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Returns the key row as a DataTable, including a row this transaction has inserted
            ' but not yet committed.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataTable based on Primary Key(s) and Sort Expression, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <returns>DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal decBookingID As Decimal) As DataTable

        Try
            ' The key test is followed by the optional ORDER BY; the read is enlisted in
            ' stTransaction.
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dtL As New DataTable("iBookingSchedule")
                    daL.Fill(dtL)
                    Return dtL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataTable: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet"

    ''' <summary>
    ''' Fetch All Record as DataSet with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"
            ' Loads the whole table inside the transaction into a DataSet table named
            ' iBookingSchedule.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record with Sort Expression as DataSet with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        Try
            ' Nothing or whitespace for strOrderBy gives the same result as
            ' GetDataSet(scConnection, stTransaction).
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The equality filter from aspParams is read inside stTransaction into the DataSet's
            ' iBookingSchedule table.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters and Sort Expres, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Filters, then sorts, inside the caller's transaction; the sort text goes into the
            ' statement unchanged.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String parameters use LIKE and others use =, with the read enlisted in
                ' stTransaction.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch All Record as DataSet with Parameters Like and Sort Expression, with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="strOrderBy">OrderBy Expression</param>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <param name="aspParams">Array of SqlParameter Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSetLikeSort( _
                    ByVal strOrderBy As String, _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' The ORDER BY follows the mixed filter, and both run inside the caller's transaction.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch all Record as DataSet based on Primary Key(s), with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <param name="scConnection" type="SqlClient.SqlConnection">Name of Existing SqlConnection Object</param>
    ''' <param name="stTransaction" type="SqlClient.SqlTransaction">Name of Existing SqlTransaction Object</param>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetDataSet( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal decBookingID As Decimal) _
                    As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Reads the key row inside stTransaction into a DataSet, with zero rows when the ID is
            ' absent.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetDataSet: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DataSet - Select Single Record"

    ''' <summary>
    ''' Fetch DataSet Record filtered by Primary Keys(s) with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal decBookingID As Decimal) _
                    As DataSet

        Try
            Dim strSQL As String = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Gives the same result as GetDataSet(scConnection, stTransaction, decBookingID); only
            ' the method name in an error message differs.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            ' Applies the equality filter from aspParams inside stTransaction; with no parameters
            ' the whole table is read.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fetch DataSet Record filtered by Parameters Like with Existing SqlConnection Object and Existing SqlTransaction Object
    ''' </summary>
    ''' <returns>DataSet</returns>
    Friend Shared Function GetRecordLike( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal stTransaction As SqlClient.SqlTransaction, _
                    ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                    As DataSet

        Try
            Dim strSQL As String
            Dim aListParameters As New List(Of String)

            strSQL = "SELECT [BookingID], [BookingDateTime], [ContactID], " & _
                "[BookingReturnDate], [BookingIsReturn], " & _
                "[BookingEnteredBy], [BookingIsCancelled], " & _
                "[JobID], [BookingIsComplete] " & _
                "FROM [iBookingSchedule]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Applies the LIKE/= choice per parameter, and the read includes this
                ' transaction's uncommitted rows.
                If TypeOf spParam.Value Is String Then
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aListParameters.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If aListParameters.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(aListParameters.ToArray, " AND ")
            End If

            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddRange(aspParams)
                Using daL As New SqlClient.SqlDataAdapter(cmL)
                    Dim dsL As New DataSet
                    daL.Fill(dsL, "iBookingSchedule")
                    Return dsL
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.GetRecord: Error retrieving data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#End Region

#Region "Delete Function"

    ''' <summary>
    ''' Delete record from table based on Primary Keys(s)
    ''' </summary>
    Friend Shared Sub Delete(ByVal decBookingID As Decimal)

        Try
            ' Removes the rows whose BookingID equals decBookingID. An ID with no row deletes
            ' nothing and raises no error.
            Dim strSQL As String = "DELETE FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' create database connection and delete record
            Using cnL As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened explicitly because ExecuteNonQuery does not open a closed connection.
                cnL.Open()
                Using cmL As New SqlClient.SqlCommand(strSQL, cnL)
                    cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                    ' The number of rows deleted is discarded, so callers cannot tell from this
                    ' method whether a row existed.
                    cmL.ExecuteNonQuery()
                End Using
                cnL.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Delete: Error deleting data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete record from table with Existing SqlConnection Object based on Primary Keys(s)
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal decBookingID As Decimal)

        Try
            Dim strSQL As String = "DELETE FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Runs on the caller's open scConnection. ExecuteNonQuery does not open it, and a
            ' pending transaction on it would make this command, which has no transaction, fail.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Delete: Error deleting data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete record from table with Existing SqlConnection Object and Existing SqlTransaction Object based on Primary Keys(s)
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, _
                             ByVal stTransaction As SqlClient.SqlTransaction, _
                             ByVal decBookingID As Decimal)

        Try
            Dim strSQL As String = "DELETE FROM [iBookingSchedule] " & _
                "WHERE [BookingID] = @BookingID"

            ' Enlisted in stTransaction, so the row disappears for other sessions only on commit,
            ' and a rollback restores it.
            Using cmL As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmL.Parameters.AddWithValue("@BookingID", decBookingID)
                cmL.ExecuteNonQuery()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.Delete: Error deleting data from table ""iBookingSchedule"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Function lookup data from table passed in parameter"

    ''' <summary>
    ''' Returns a reference to the DataRow object in the supplies table based on param array
    ''' </summary>
    ''' <param name="dtTable">DataTable to search</param>
    ''' <param name="aspParams">Array of SqlParameter</param>
    ''' <returns>DataRow object or Nothing</returns>
    Friend Shared Function LookupDataRowFromTable( _
            ByVal dtTable As DataTable, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DataRow

        ' Filters an already loaded DataTable in memory with DataTable.Select, using the
        ' SqlParameter array only as name/value pairs. No command is sent to the server, so each
        ' parameter's SqlDbType is ignored.
        Dim aListFilter As New List(Of String)
        Dim drFound() As DataRow
        Dim drL As DataRow

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The name must start with '@' because Substring(1) below drops exactly the first
                ' character to get the column name; '@ContactID' filters column ContactID.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The filter uses DataColumn expression syntax, not T-SQL, so each branch writes
                ' its value as a literal in that syntax, chosen by the runtime type of Value.
                If TypeOf spParam.Value Is String Then
                    ' Strings become quoted literals with each single quote doubled, so the value
                    ' It's yields ColumnName = 'It''s'. String comparison follows
                    ' dtTable.CaseSensitive, which is False unless set.
                    aListFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating a Boolean with & gives "True" or "False", so the test reads
                    ' BookingIsCancelled = 'True', which the expression engine converts to compare
                    ' with a Boolean column.
                    aListFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are wrapped in # and formatted with the invariant culture's general
                    ' pattern, MM/dd/yyyy HH:mm:ss, which DataColumn expressions read regardless
                    ' of the thread's culture. Fractions of a second are dropped, so a stored
                    ' value with milliseconds does not match.
                    aListFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' IsNumeric accepts Decimal, Integer, Double and the other numeric types. With
                    ' invariant number formatting the decimal separator is always '.', so 1234.5
                    ' becomes BookingID = 1234.5, even under a culture that writes 1234,5.
                    aListFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type, including DBNull.Value, is refused with a message
                    ' naming its type. A Value of Nothing fails one step earlier, inside GetType,
                    ' with a NullReferenceException that the Catch below wraps.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & _
                        "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' DataTable.Select returns matches in primary key order if dtTable has a primary key,
            ' otherwise in the order rows were added. An empty filter string, which results from
            ' no parameters, returns every row.
            drFound = dtTable.Select(String.Join(" AND ", aListFilter.ToArray()))
            ' Returns Nothing when no row matches; otherwise only the first match is returned and
            ' the rest are ignored.
            If drFound Is Nothing OrElse drFound.Length = 0 Then
                drL = Nothing
            Else
                drL = drFound(0)
            End If

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A filter naming a column that dtTable lacks makes Select throw an EvaluateException,
            ' which is wrapped here with the method name.
            Throw New ApplicationException("clsiBookingSchedule.LookupDataRowFromTable: Error filtering data in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        Return drL

    End Function

    ''' <summary>
    ''' Returns a DataTable object containing the filter results based on param array
    ''' </summary>
    ''' <param name="dtTable">DataTable to search</param>
    ''' <param name="aspParams">Array of SqlParameter</param>
    ''' <returns>DataTable object containing the results</returns>
    Friend Shared Function LookupDataTableFromTable( _
            ByVal dtTable As DataTable, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
            As DataTable

        Dim aListFilter As New List(Of String)
        Dim drFound() As DataRow
        Dim drL As DataRow
        Dim dtL As DataTable

        Try
            ' Clone copies dtTable's columns and constraints but no rows, so the result has the
            ' same schema, starts empty, and stays empty when nothing matches.
            dtL = dtTable.Clone()

            ' Builds the same DataColumn filter as LookupDataRowFromTable, one clause per
            ' parameter joined with AND, with the same type rules and the same refusal of
            ' unsupported values.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aListFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    aListFilter.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    aListFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    aListFilter.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & _
                        "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Every match is kept, in primary key order if dtTable has a primary key and otherwise
            ' in the order rows were added.
            drFound = dtTable.Select(String.Join(" AND ", aListFilter.ToArray()))
            If drFound IsNot Nothing Then
                For Each drL In drFound
                    ' ImportRow copies each row's values and RowState into dtL. Later changes to
                    ' the copy do not touch dtTable, and a row that was Modified in dtTable stays
                    ' Modified in the copy.
                    dtL.ImportRow(drL)
                Next
            End If

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsiBookingSchedule.LookupDataTableFromTable: Error filtering data in table ""iBookingSchedule"": " & ex.Message, ex)
        End Try

        ' A failure anywhere above throws before this line, so the caller never receives a partly
        ' filled table.
        Return dtL

    End Function

#End Region

End Class
