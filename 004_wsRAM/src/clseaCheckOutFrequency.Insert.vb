' Writes one record into the eaCheckOutFrequency table with a single parameterized INSERT, offered
' as twelve shared overloads. They vary along two lines: how the row values arrive (typed nullable
' arguments or a DataRow) and who supplies the key (a fresh Guid made here, or one from the
' caller). Each of those four shapes comes in three connection modes: a connection opened and
' disposed inside the method, a caller's open connection, or a caller's connection plus a
' transaction. No state is shared between calls, and every overload builds its own command and
' parameters. Failures other than thread aborts are rethrown as ApplicationException, with the
' method name in the message and the original exception as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region "Insert"

#Region "Auto-increment Overload"

    Friend Overloads Shared Function Insert(ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean)) As Guid

        ' Starts as Guid.Empty, which is what Nothing means for a Guid. It is only returned after
        ' a successful insert, because any failure leaves the method by a throw before the Return.
        Dim guidNew As Guid = Nothing

        Try

            ' The column list and the VALUES list must stay in the same order. Every @ name here
            ' must match a name added to Parameters below, or SQL Server reports an undeclared
            ' variable when the command executes.
            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            ' Generated before the connection opens, so the key exists even if the open or the
            ' insert fails; in that case it is simply lost with the exception.
            guidNew = System.Guid.NewGuid

            ' This overload owns its connection. It is opened here and disposed at End Using,
            ' which also happens when ExecuteNonQuery throws, so a failed call does not leave the
            ' connection open.
            Using cnInsert As New SqlConnection(gConnectionString)
                cnInsert.Open()

                Using cmdInsert As New SqlCommand(sqlInsert, cnInsert)

                    ' Bound with an explicit UniqueIdentifier type, so the Guid is sent as a SQL
                    ' uniqueidentifier rather than having its type inferred from the value.
                    cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew
                    ' ADO.NET does not send a .NET Nothing as SQL NULL, so an empty nullable is
                    ' mapped to DBNull.Value explicitly, and a set value is boxed to its
                    ' underlying Decimal. Both branches add the same parameter name, so each
                    ' command carries exactly one @ContactID.
                    If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    ' Same null mapping as above. A supplied Date must fall inside the range of
                    ' SQL datetime: a value such as Date.MinValue fails at ExecuteNonQuery and
                    ' comes back wrapped in the ApplicationException below.
                    If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                    ' Same null mapping for the bit column: True is stored as 1, False as 0, and
                    ' no value as NULL.
                    If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                    ' The affected-row count is ignored. Success is judged only by the absence of
                    ' an exception, such as a constraint error raised by the server.
                    cmdInsert.ExecuteNonQuery()

                End Using

                cnInsert.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Listed before the general handler so that a thread abort passes through unchanged
            ' instead of being wrapped in an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, from opening the connection through executing the command, is
            ' wrapped. The message gets the method and table name prepended, and the original
            ' exception is kept as InnerException for callers that need the SQL error details.
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

        ' The only path out with a value. By this point the record is stored and the connection
        ' has been disposed.
        Return guidNew

    End Function

#End Region

#Region "Manual-increment Overload"

    ''' <summary>
    ''' Same INSERT as the auto-key overload, but the caller supplies the key, so nothing is
    ''' returned because the caller already holds the Guid. Whether a repeated key is rejected
    ''' depends on the table's constraints; any server error arrives as the wrapped
    ''' ApplicationException.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean))

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            ' Again a private connection, opened and disposed on each call, so each insert stands
            ' alone and is committed on its own.
            Using cnInsert As New SqlConnection(gConnectionString)
                cnInsert.Open()

                Using cmdInsert As New SqlCommand(sqlInsert, cnInsert)

                    ' The caller's Guid is bound unchanged. The nullable columns below follow the
                    ' same DBNull mapping as the auto-key overload.
                    cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                    If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                    If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                    If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                    cmdInsert.ExecuteNonQuery()

                End Using

                cnInsert.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Auto-increment Using DataRow Overload"

    ''' <summary>
    ''' DataRow version of the auto-key insert. The three data columns are read from the row by
    ''' name, a new Guid becomes the key, and that key is written back into the row's
    ''' CheckOutFrequencyID column so the in-memory row matches the stored record. The row must have
    ''' columns named ContactID, CheckOutFrequencyDateTime, CheckOutFrequencyIsMorning and
    ''' CheckOutFrequencyID. A missing name throws inside the Try and is wrapped like a database
    ''' error.
    ''' </summary>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal drRow As System.Data.DataRow)

        Dim guidNew As Guid = Nothing

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            ' A fresh key is made on every call. Any value already in the row's
            ' CheckOutFrequencyID cell is ignored and is replaced after the insert.
            guidNew = System.Guid.NewGuid

            Using cnInsert As New SqlConnection(gConnectionString)
                cnInsert.Open()

                Using cmdInsert As New SqlCommand(sqlInsert, cnInsert)

                    cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew

                    ' Row values go to the parameters unconverted. A DBNull cell becomes SQL NULL
                    ' without any mapping, and a cell whose type cannot be converted to the
                    ' declared SqlDbType only fails when the command executes.
                    cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                    cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                    cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                    cmdInsert.ExecuteNonQuery()
                    ' The key is copied into the row only after ExecuteNonQuery returns, so a
                    ' failed insert leaves the row's key cell untouched. If this assignment itself
                    ' throws, for example because the column is read-only, the record has already
                    ' been stored, yet the exception is still wrapped and rethrown.
                    drRow.Item("CheckOutFrequencyID") = guidNew

                End Using

                cnInsert.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names InsertAutoKeys, so log text can tell this path apart from the
            ' typed overloads.
            Throw New System.ApplicationException("clseaCheckOutFrequency.InsertAutoKeys: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Manual-Increment Using DataRow Overload"

    ''' <summary>
    ''' DataRow version with a caller-chosen key. All four values, the key included, are read from
    ''' the row by column name, and nothing is written back. A DBNull in the CheckOutFrequencyID
    ''' cell is passed through as NULL like any other cell, so whether it is accepted is left to the
    ''' table definition.
    ''' </summary>
    Friend Overloads Shared Sub InsertManualKeys(ByVal drRow As System.Data.DataRow)

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            Using cnInsert As New SqlConnection(gConnectionString)
                cnInsert.Open()

                Using cmdInsert As New SqlCommand(sqlInsert, cnInsert)

                    ' Read from the row rather than generated, so the row must already hold its
                    ' key before this call.
                    cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow.Item("CheckOutFrequencyID")
                    cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                    cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                    cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                    cmdInsert.ExecuteNonQuery()

                End Using

                cnInsert.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region "Insert (SqlConnection)"

#Region "Auto-increment Overload (SqlConnection)"

    ''' <summary>
    ''' Auto-key overload on a connection the caller owns. The caller must open it first, and it is
    ''' neither opened nor closed here, so several inserts can share one connection. The Guid is
    ''' generated and returned as in the private-connection version.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean)) As Guid

        Dim guidNew As Guid = Nothing

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            guidNew = System.Guid.NewGuid

            ' Only the command is disposed at End Using. The connection stays with the caller and
            ' remains open after both success and failure. If the connection has a pending local
            ' transaction, SqlCommand refuses to run without it assigned, so such callers need the
            ' transaction overloads further down.
            Using cmdInsert As New SqlCommand(sqlInsert, scConnection)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew
                If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                ' Runs on the caller's connection. If that connection is closed, ExecuteNonQuery
                ' throws InvalidOperationException, which is wrapped like any other failure.
                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

        Return guidNew

    End Function

#End Region

#Region "Manual-increment Overload (SqlConnection)"

    ''' <summary>
    ''' Caller-supplied key on a caller-owned connection. The connection must already be open, and
    ''' its lifetime is left entirely to the caller.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean))

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            ' The connection has no Using block here, because disposing it would close the
            ' caller's connection.
            Using cmdInsert As New SqlCommand(sqlInsert, scConnection)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Auto-increment Using DataRow Overload (SqlConnection)"

    ''' <summary>
    ''' Row-based auto-key insert on the caller's open connection. As in the private-connection
    ''' version, the new key is written back to the row after the INSERT.
    ''' </summary>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As System.Data.DataRow)

        Dim guidNew As Guid = Nothing

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            guidNew = System.Guid.NewGuid

            Using cmdInsert As New SqlCommand(sqlInsert, scConnection)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew

                cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                cmdInsert.ExecuteNonQuery()
                ' Written back only after the server has accepted the insert. A failure anywhere
                ' in this method leaves the caller's connection open and usable.
                drRow.Item("CheckOutFrequencyID") = guidNew

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.InsertAutoKeys: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Manual-Increment Using DataRow Overload (SqlConnection)"

    ''' <summary>
    ''' Row-based caller-key insert on the caller's open connection. All four values come from the
    ''' row by column name, and the row is left unchanged.
    ''' </summary>
    Friend Overloads Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As System.Data.DataRow)

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            Using cmdInsert As New SqlCommand(sqlInsert, scConnection)

                ' Row cells are bound as they are, so the row's key cell must already hold a Guid
                ' or DBNull before the call.
                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow.Item("CheckOutFrequencyID")
                cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

#Region "Insert (SqlConnection, SqlTransaction)"

#Region "Auto-increment Overload (SqlConnection, SqlTransaction)"

    ''' <summary>
    ''' Auto-key insert enlisted in a caller's transaction. The command is created with both the
    ''' connection and the transaction, and the insert only becomes permanent when the caller
    ''' commits. The Guid is returned as soon as the statement runs, so after a rollback the caller
    ''' holds a key for a record that no longer exists.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean)) As Guid

        Dim guidNew As Guid = Nothing

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            guidNew = System.Guid.NewGuid

            ' The transaction must belong to scConnection. A transaction from another connection
            ' makes SqlCommand throw at execution, and that error is wrapped below.
            Using cmdInsert As New SqlCommand(sqlInsert, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew
                If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' A failure is wrapped, but the transaction is neither rolled back nor committed here;
            ' that decision stays with the caller.
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

        Return guidNew

    End Function

#End Region

#Region "Manual-increment Overload (SqlConnection, SqlTransaction)"

    ''' <summary>
    ''' Caller-key insert inside the caller's transaction. Commit, rollback and the connection's
    ''' lifetime all belong to the caller.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCheckOutFrequencyID As Guid, ByVal decContactID As Nullable(Of Decimal), ByVal dtCheckOutFrequencyDateTime As Nullable(Of Date), ByVal blnCheckOutFrequencyIsMorning As Nullable(Of Boolean))

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            Using cmdInsert As New SqlCommand(sqlInsert, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidCheckOutFrequencyID
                If decContactID Is Nothing Then cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = DBNull.Value Else cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
                If dtCheckOutFrequencyDateTime Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = dtCheckOutFrequencyDateTime
                If blnCheckOutFrequencyIsMorning Is Nothing Then cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = DBNull.Value Else cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = blnCheckOutFrequencyIsMorning

                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Auto-increment Using DataRow Overload (SqlConnection, SqlTransaction)"

    ''' <summary>
    ''' Row-based auto-key insert inside the caller's transaction. The data columns are read from
    ''' the row, and a new Guid is generated, bound and written back to the row.
    ''' </summary>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As System.Data.DataRow)

        Dim guidNew As Guid = Nothing

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            guidNew = System.Guid.NewGuid

            Using cmdInsert As New SqlCommand(sqlInsert, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = guidNew

                cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                cmdInsert.ExecuteNonQuery()
                ' Written into the row as soon as ExecuteNonQuery returns, before any commit. If
                ' the caller later rolls back, the row keeps a key that the table does not
                ' contain.
                drRow.Item("CheckOutFrequencyID") = guidNew

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaCheckOutFrequency.InsertAutoKeys: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Manual-Increment Using DataRow Overload (SqlConnection, SqlTransaction)"

    ''' <summary>
    ''' Row-based caller-key insert inside the caller's transaction. The key and the data are all
    ''' read from the row, the row is not modified, and the caller decides whether the insert is
    ''' committed.
    ''' </summary>
    Friend Overloads Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As System.Data.DataRow)

        Try

            Dim sqlInsert As String = "INSERT INTO [eaCheckOutFrequency] " & _
                                        "([CheckOutFrequencyID], " & _
                                        "[ContactID], " & _
                                        "[CheckOutFrequencyDateTime], " & _
                                        "[CheckOutFrequencyIsMorning]) " & _
                                            "VALUES " & _
                                        "(@CheckOutFrequencyID, " & _
                                        "@ContactID, " & _
                                        "@CheckOutFrequencyDateTime, " & _
                                        "@CheckOutFrequencyIsMorning)"

            Using cmdInsert As New SqlCommand(sqlInsert, scConnection, stTransaction)

                cmdInsert.Parameters.Add("@CheckOutFrequencyID", SqlDbType.UniqueIdentifier).Value = drRow.Item("CheckOutFrequencyID")
                cmdInsert.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = drRow.Item("ContactID")
                cmdInsert.Parameters.Add("@CheckOutFrequencyDateTime", SqlDbType.DateTime).Value = drRow.Item("CheckOutFrequencyDateTime")
                cmdInsert.Parameters.Add("@CheckOutFrequencyIsMorning", SqlDbType.Bit).Value = drRow.Item("CheckOutFrequencyIsMorning")

                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped like the other overloads. The transaction is still open when this method
            ' returns, so the caller can roll back any earlier statements it ran within it.
            Throw New System.ApplicationException("clseaCheckOutFrequency.Insert: Error inserting record to table ""eaCheckOutFrequency"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

End Class
