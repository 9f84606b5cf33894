' Static helpers that read and write rows of the SQL Server table tInspectionTemplate through
' ADO.NET, holding no state between calls. Each operation comes in up to three families: one opens
' and closes its own connection from ApplicationVariables.gConnectionString, one runs on a
' SqlConnection the caller supplies, and one runs on a caller connection plus a SqlTransaction so
' that several calls commit or roll back together. Filtered reads turn each SqlParameter's name
' into a column name and AND the resulting WHERE terms together. Like variants match string values
' with LIKE, and Sort variants append ORDER BY text. Results come back as a first DataRow, a
' DataTable, or a DataSet holding one table named tInspectionTemplate. Every method except GetID
' rethrows ThreadAbortException untouched and wraps any other failure in an ApplicationException
' that names the method and the table.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Class for standard database operations on table "tInspectionTemplate" in database.
''' </summary>
Friend NotInheritable Class clstInspectionTemplate

#Region " Methods for Inserting Data "
    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <returns>Returns the Guid of the newly inserted record if successful.</returns>
    Friend Shared Function Insert(
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        ) As Guid


        ' Generates the key on the client and sends one parameterized INSERT over a connection it
        ' opens and closes itself. It returns the new key only after ExecuteNonQuery succeeds, so
        ' a caller never receives a key for a row that failed to insert.
        Try

            ' The column list and the VALUES list must stay in step with the parameters added
            ' below. SQL Server rejects the statement if a placeholder here has no matching
            ' Parameters.Add, because it treats that name as an undeclared variable.
            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' Guid.NewGuid gives a random identifier, so the key is known before the row reaches
            ' the server. No read-back query is needed to return it.
            Dim gdInspectionTemplateID As Guid = Guid.NewGuid

            ' The Using block disposes the connection even when the insert throws, so a failed
            ' call does not leave the connection open.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The command is disposed at its End Using, before the connection, because it is
                ' nested inside the connection's block.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The key parameter's type is set to UniqueIdentifier explicitly, which
                    ' matches the Guid value assigned to it.
                    sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = gdInspectionTemplateID

                    ' Each optional argument follows the same rule: Nothing becomes DBNull.Value,
                    ' which is how ADO.NET sends SQL NULL. A parameter whose Value were Nothing
                    ' would count as not supplied. An empty string is not Nothing and is stored as
                    ' an empty string.
                    If strInspectionTemplateHeader Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' NVarChar is given without a size, so SqlClient sizes the parameter from
                        ' the string it holds.
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                    End If

                    ' For a Nullable(Of Integer), Is Nothing is True when HasValue is False.
                    ' Otherwise the boxed Integer is sent: an order of 3 is stored as 3, and 0 is
                    ' stored as 0, not as NULL.
                    If intInspectionTemplateOrder Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                    End If

                    ' The key text is bound as a parameter and never spliced into the SQL, so
                    ' quotes inside it need no escaping.
                    If strInspectionTemplateKey Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                    End If

                    ' Same Nothing-to-NULL rule as the header.
                    If strInspectionTemplateValue Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                    End If

                    ' Same Nothing-to-NULL rule, applied to the default-value column.
                    If strInspectionTemplateDefault Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                    End If

                    ' A Nullable(Of Boolean) with no value stores NULL. True and False are sent as
                    ' the Bit values 1 and 0.
                    If blnInspectionTemplateIsActive Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                    End If

                    ' Just do it
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' Both this Close and the Dispose at End Using close the connection; whichever
                ' runs second has no further effect.
                scConnection.Close()
            End Using

            ' Reached only when ExecuteNonQuery returned without error. The value is the same Guid
            ' that was written to InspectionTemplateID.
            Return gdInspectionTemplateID

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as is, so the abort keeps its own type instead of
            ' being wrapped by the general handler below. This clause must stay before Catch ex As
            ' Exception, because the first matching clause wins.
            Throw

        Catch ex As Exception
            ' Any other failure is wrapped in an ApplicationException, including an error the
            ' server reports for a constraint or a bad value. The message names this method and
            ' the table, and InnerException keeps the original error.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Inserts a specified Guid value to the primary key field [InspectionTemplateID].</param>
    Friend Shared Sub Insert(
          ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Same statement and NULL mapping as the overload that generates its own key, but here the
        ' caller chooses InspectionTemplateID. Nothing is returned because the caller already
        ' holds the key. If the server rejects that key, its error arrives wrapped in the
        ' ApplicationException below.
        Try

            ' The SQL text is the same in all six Insert overloads, so a column change must be
            ' made in every copy.
            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' This overload owns its connection: it opens one from
            ' ApplicationVariables.gConnectionString and disposes it before returning. For that
            ' reason it cannot take part in a caller's transaction.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The supplied Guid is written unchanged. Nothing here checks whether a row
                    ' already carries it.
                    sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                    ' Strings and nullable values follow the same Nothing-to-DBNull rule as in the
                    ' first Insert overload.
                    If strInspectionTemplateHeader Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                    End If

                    ' No value gives NULL; any Integer value, negative ones included, is passed
                    ' through unchanged.
                    If intInspectionTemplateOrder Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                    End If

                    If strInspectionTemplateKey Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                    End If

                    If strInspectionTemplateValue Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                    End If

                    If strInspectionTemplateDefault Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                    End If

                    ' Nothing stores NULL, not False.
                    If blnInspectionTemplateIsActive Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                    End If

                    ' Just do it
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' The connection is closed before End Using disposes it, exactly as in the
                ' key-generating overload.
                scConnection.Close()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Rethrown unchanged, ahead of the general handler.
            Throw

        Catch ex As Exception
            ' The message text is the same for all six Insert overloads, so only the stack trace
            ' shows which one failed.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <returns>Returns the Guid of the newly inserted record if successful.</returns>
    Friend Shared Function Insert(
          ByVal scConnection As SqlConnection,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        ) As Guid


        ' Runs on the caller's SqlConnection without opening, closing or disposing it.
        ' ExecuteNonQuery needs that connection to be open already. A closed connection makes
        ' SqlClient throw InvalidOperationException, which reaches the caller wrapped in an
        ' ApplicationException.
        Try

            ' Same statement as the overloads that open their own connection.
            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' The key is still generated here, so callers on a shared connection get the new ID
            ' back just as with the self-connecting form.
            Dim gdInspectionTemplateID As Guid = Guid.NewGuid

            ' This Using disposes only the command; the connection stays open for the caller's
            ' next call. If the connection has a local transaction in progress, SqlClient refuses
            ' a command that lacks that transaction. Such callers need the overload that takes a
            ' SqlTransaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = gdInspectionTemplateID

                ' Each nullable argument maps to DBNull.Value exactly as in the self-connecting
                ' Insert.
                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using

            ' Returned while the connection is still open; the caller decides when to close it.
            Return gdInspectionTemplateID

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Rethrown as is so the abort is not disguised as an ApplicationException.
            Throw

        Catch ex As Exception
            ' The caller's connection is left as it was; after a failure the caller still owns it
            ' and must close it.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Inserts a specified Guid value to the primary key field [InspectionTemplateID].</param>
    Friend Shared Sub Insert(
          ByVal scConnection As SqlConnection,
          ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Combines a caller-owned connection with a caller-chosen key. Nothing is opened, closed
        ' or returned; the method only builds and runs the command.
        Try

            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' scConnection must be open when ExecuteNonQuery runs below, and it must have no
            ' pending local transaction, since no transaction is passed.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' The caller's Guid becomes the row's InspectionTemplateID as given.
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                ' Null mapping matches the other Insert overloads column for column.
                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Same abort pass-through as in every other method here.
            Throw

        Catch ex As Exception
            ' The wrapped message is shared with the other Insert overloads.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <returns>Returns the Guid of the newly inserted record if successful.</returns>
    Friend Shared Function Insert(
          ByVal scConnection As SqlConnection,
          ByVal stTransaction As SqlTransaction,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        ) As Guid


        ' Enlists the INSERT in the caller's SqlTransaction. The row becomes permanent only when
        ' the caller commits and disappears on rollback, so the returned Guid may belong to a row
        ' that is later rolled back.
        Try

            ' Same INSERT text as every other Insert overload.
            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' Generated before the command runs, so the caller can use the key in later calls on
            ' the same transaction, for example GetDataRow with this Guid, which then sees the
            ' uncommitted row.
            Dim gdInspectionTemplateID As Guid = Guid.NewGuid

            ' Passing stTransaction to the constructor sets SqlCommand.Transaction, and it must
            ' belong to scConnection or SqlClient rejects the command. Passing Nothing runs the
            ' command outside any transaction, which works only while the connection has none
            ' pending.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = gdInspectionTemplateID

                ' The Nothing-to-DBNull rule is unchanged inside a transaction.
                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using

            ' The key is handed back before any commit; the row it names exists only inside the
            ' caller's transaction until then.
            Return gdInspectionTemplateID

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' The abort exception passes through untouched.
            Throw

        Catch ex As Exception
            ' A failed insert does not roll back the transaction here. The wrapped exception
            ' reaches the caller, who decides whether to roll back.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Creates a new record in database table based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Inserts a specified Guid value to the primary key field [InspectionTemplateID].</param>
    Friend Shared Sub Insert(
          ByVal scConnection As SqlConnection,
          ByVal stTransaction As SqlTransaction,
          ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Transaction form with a caller-chosen key: the caller supplies the connection, the
        ' transaction and the ID, and this method only builds and runs the command.
        Try

            ' Same INSERT text as the other overloads.
            Dim strSQL As String = "INSERT INTO [tInspectionTemplate] ([InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive]) VALUES (@InspectionTemplateID, @InspectionTemplateHeader, @InspectionTemplateOrder, @InspectionTemplateKey, @InspectionTemplateValue, @InspectionTemplateDefault, @InspectionTemplateIsActive)"

            ' Same connection-and-transaction pairing rule as the transaction overload above.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's Guid is written unchanged inside the transaction.
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown before the general handler can catch it.
            Throw

        Catch ex As Exception
            ' After this exception the transaction is still open in whatever state the server left
            ' it; rolling back is the caller's job.
            Throw New ApplicationException("clstInspectionTemplate.Insert: Error inserting record to table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


#End Region


#Region " Methods for Updating Data "

    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Update(
         ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Overwrites all six data columns of the row whose InspectionTemplateID equals the given
        ' Guid, on a connection opened here. Every column is assigned, so an argument of Nothing
        ' sets that column to NULL instead of leaving it unchanged; the ParamArray overload
        ' changes only some columns. A Guid that matches no row updates nothing and raises no
        ' error, because the affected-row count from ExecuteNonQuery is discarded.
        Try

            ' The WHERE clause limits the update to one key value. The SET list must name the same
            ' six columns whose parameters are added below.
            Dim strSQL As String = "UPDATE [tInspectionTemplate] SET [InspectionTemplateHeader] = @InspectionTemplateHeader, [InspectionTemplateOrder] = @InspectionTemplateOrder, [InspectionTemplateKey] = @InspectionTemplateKey, [InspectionTemplateValue] = @InspectionTemplateValue, [InspectionTemplateDefault] = @InspectionTemplateDefault, [InspectionTemplateIsActive] = @InspectionTemplateIsActive WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' The connection is opened and disposed here, so this update cannot join a caller's
            ' transaction.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameters
                    sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                    ' SqlClient binds these parameters by name, so the order of the Add calls need
                    ' not match the order in the SQL text.
                    If strInspectionTemplateHeader Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                    End If

                    ' No value sets the Order column to NULL; a value of 0 is stored as 0.
                    If intInspectionTemplateOrder Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                    End If

                    ' Nothing erases the stored key by setting it to NULL; pass the current text
                    ' to keep it.
                    If strInspectionTemplateKey Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                    End If

                    If strInspectionTemplateValue Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                    End If

                    If strInspectionTemplateDefault Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                    End If

                    ' Nothing sets the flag to NULL; it does not keep the stored value.
                    If blnInspectionTemplateIsActive Is Nothing Then
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                    End If

                    ' Just do it
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' The close is repeated by the Dispose at End Using, which makes it harmless
                ' either way.
                scConnection.Close()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through unchanged.
            Throw

        Catch ex As Exception
            ' Wrapped with the Update label; the original exception stays in InnerException.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <param name="aspParams">An array of SqlParameter objects that will be updated in the record specified by the primary key.</param>
    Friend Shared Sub Update(ByVal guidInspectionTemplateID As Guid, ByVal ParamArray aspParams() As SqlParameter)


        ' Partial update that changes only the columns named by the supplied parameters; the rest
        ' of the row keeps its stored values. Each parameter's name without its leading @ is used
        ' as the column name. The names must match real column names, or the server reports an
        ' invalid column.
        Try

            ' Assigned once the SET list is known.
            Dim strSQL As String

            ' Collects one assignment per parameter; these are later joined with commas into the
            ' SET list.
            Dim asSetFields As New List(Of String)

            ' At least one parameter is required. With none, the loop adds nothing and the
            ' statement has no assignment after SET. The server then rejects it, which reaches the
            ' caller as an ApplicationException.
            For Each spParam As SqlParameter In aspParams
                ' The check runs before any SQL is sent. A name without @ fails here with the
                ' offending name in the message, and the catch below wraps that message again.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading @, and the bare name is then bracketed. For
                ' example, a parameter @InspectionTemplateValue with value X yields
                ' [InspectionTemplateValue] = @InspectionTemplateValue. X stays in the parameter
                ' and never appears in the SQL text.
                asSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With two parameters, @InspectionTemplateKey and @InspectionTemplateIsActive, the
            ' text becomes UPDATE [tInspectionTemplate] SET [InspectionTemplateKey] =
            ' @InspectionTemplateKey, [InspectionTemplateIsActive] = @InspectionTemplateIsActive
            ' WHERE [InspectionTemplateID] = @InspectionTemplateID.
            strSQL = "UPDATE [tInspectionTemplate] SET " & String.Join(", ", asSetFields.ToArray) & " WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' A connection of its own, opened only after the SQL text has been built and checked.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The key parameter is added by this method, so callers pass only the columns to
                ' change.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameters
                    sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID
                    ' AddRange attaches the caller's own SqlParameter objects to this command.
                    ' Their SqlDbType, Size and Value are used exactly as the caller set them,
                    ' because nothing here changes them.
                    sqlCommand.Parameters.AddRange(aspParams)

                    ' The affected-row count is ignored, so a key that matches no row is not
                    ' reported.
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' Explicit close before End Using disposes the connection.
                scConnection.Close()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown as is.
            Throw

        Catch ex As Exception
            ' The missing-@ exception thrown in the loop is wrapped here as well, so callers see
            ' two nested ApplicationExceptions for that case.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Update(
          ByVal scConnection As SqlConnection,
         ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Full-row update on the caller's connection. The connection must already be open, because
        ' ExecuteNonQuery does not open it, and it is left open afterwards. As in the
        ' self-connecting form, each Nothing argument sets its column to NULL.
        Try

            ' Same UPDATE text as the other full-row overloads.
            Dim strSQL As String = "UPDATE [tInspectionTemplate] SET [InspectionTemplateHeader] = @InspectionTemplateHeader, [InspectionTemplateOrder] = @InspectionTemplateOrder, [InspectionTemplateKey] = @InspectionTemplateKey, [InspectionTemplateValue] = @InspectionTemplateValue, [InspectionTemplateDefault] = @InspectionTemplateDefault, [InspectionTemplateIsActive] = @InspectionTemplateIsActive WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' With no transaction argument, this works only while scConnection has no local
            ' transaction pending.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                ' Each column receives either the given value or NULL; none is skipped.
                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                ' Nothing here means NULL in the database, not "keep current order".
                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                ' The Bit column receives 1, 0 or NULL.
                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes straight through.
            Throw

        Catch ex As Exception
            ' The caller's connection is not closed on failure; it remains the caller's to manage.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <param name="aspParams">An array of SqlParameter objects that will be updated in the record specified by the primary key.</param>
    Friend Shared Sub Update(
          ByVal scConnection As SqlConnection,
         ByVal guidInspectionTemplateID As Guid, ByVal ParamArray aspParams() As SqlParameter
        )


        ' Partial update on the caller's open connection. Column names come from the parameter
        ' names, and only those columns change.
        Try

            Dim strSQL As String

            ' One assignment per supplied parameter.
            Dim asSetFields As New List(Of String)

            ' An empty aspParams leaves SET with nothing after it, which the server rejects; pass
            ' at least one parameter.
            For Each spParam As SqlParameter In aspParams
                ' Names are validated before the command is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @InspectionTemplateDefault yields [InspectionTemplateDefault] =
                ' @InspectionTemplateDefault. A column that does not exist is detected only by the
                ' server when the statement runs.
                asSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The assignments are joined with a comma and a space, then the key filter is
            ' appended.
            strSQL = "UPDATE [tInspectionTemplate] SET " & String.Join(", ", asSetFields.ToArray) & " WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' No transaction is attached, so the connection must not be inside one.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameters
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID
                ' The caller's parameter objects are used as given.
                sqlCommand.Parameters.AddRange(aspParams)

                ' The affected-row count is discarded, so an unknown key updates nothing and the
                ' call returns normally.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort is not wrapped.
            Throw

        Catch ex As Exception
            ' Same Update label as the other overloads.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Update(
          ByVal scConnection As SqlConnection,
          ByVal stTransaction As SqlTransaction,
         ByVal guidInspectionTemplateID As Guid,
          ByVal strInspectionTemplateHeader As String,
          ByVal intInspectionTemplateOrder As Nullable(Of Integer),
          ByVal strInspectionTemplateKey As String,
          ByVal strInspectionTemplateValue As String,
          ByVal strInspectionTemplateDefault As String,
          ByVal blnInspectionTemplateIsActive As Nullable(Of Boolean)
        )


        ' Full-row update inside the caller's transaction. The change is visible to later commands
        ' in the same transaction and becomes permanent only on commit.
        Try

            ' Same six-column SET list as the other full-row overloads.
            Dim strSQL As String = "UPDATE [tInspectionTemplate] SET [InspectionTemplateHeader] = @InspectionTemplateHeader, [InspectionTemplateOrder] = @InspectionTemplateOrder, [InspectionTemplateKey] = @InspectionTemplateKey, [InspectionTemplateValue] = @InspectionTemplateValue, [InspectionTemplateDefault] = @InspectionTemplateDefault, [InspectionTemplateIsActive] = @InspectionTemplateIsActive WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' stTransaction must be the transaction running on scConnection; a mismatch makes
            ' SqlClient reject the command.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID

                ' Null mapping is identical to the non-transaction forms.
                If strInspectionTemplateHeader Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateHeader", SqlDbType.NVarChar).Value = strInspectionTemplateHeader
                End If

                If intInspectionTemplateOrder Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateOrder", SqlDbType.Int).Value = intInspectionTemplateOrder
                End If

                If strInspectionTemplateKey Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateKey", SqlDbType.NVarChar).Value = strInspectionTemplateKey
                End If

                If strInspectionTemplateValue Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateValue", SqlDbType.NVarChar).Value = strInspectionTemplateValue
                End If

                If strInspectionTemplateDefault Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateDefault", SqlDbType.NVarChar).Value = strInspectionTemplateDefault
                End If

                ' Nothing stores NULL in the flag for this transaction's view of the row.
                If blnInspectionTemplateIsActive Is Nothing Then
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InspectionTemplateIsActive", SqlDbType.Bit).Value = blnInspectionTemplateIsActive
                End If

                ' Just do it
                sqlCommand.ExecuteNonQuery()
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' No rollback happens here; the caller's transaction remains open after the wrapped
            ' error.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates records in database table, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <param name="aspParams">An array of SqlParameter objects that will be updated in the record specified by the primary key.</param>
    Friend Shared Sub Update(
          ByVal scConnection As SqlConnection,
          ByVal stTransaction As SqlTransaction,
         ByVal guidInspectionTemplateID As Guid, ByVal ParamArray aspParams() As SqlParameter
        )


        ' Partial update inside the caller's transaction. For example, passing only
        ' @InspectionTemplateIsActive with False changes just that flag for the given key and
        ' leaves the other five columns as stored.
        Try

            ' Filled in once the SET list is assembled.
            Dim strSQL As String

            ' Holds the bracketed assignments, one per parameter.
            Dim asSetFields As New List(Of String)

            ' At least one parameter is needed, because an empty SET list gives a statement the
            ' server rejects.
            For Each spParam As SqlParameter In aspParams
                ' A name without @ stops the call before the transaction sees any command.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart strips the leading @ to form the column name inside brackets.
                asSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The key filter always comes last, after the comma-joined assignments.
            strSQL = "UPDATE [tInspectionTemplate] SET " & String.Join(", ", asSetFields.ToArray) & " WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' The command joins the caller's transaction; it must be the one active on
            ' scConnection.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameters
                sqlCommand.Parameters.Add("@InspectionTemplateID", SqlDbType.UniqueIdentifier).Value = guidInspectionTemplateID
                ' The key parameter is added here, and the caller's parameters after it.
                sqlCommand.Parameters.AddRange(aspParams)

                ' Unmatched keys pass silently because the row count is not checked.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown unchanged.
            Throw

        Catch ex As Exception
            ' The error does not roll back the transaction; the caller handles that.
            Throw New ApplicationException("clstInspectionTemplate.Update: Error updating record in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub

#End Region


#Region " Methods for Selecting Data "

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single table record in the database table, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataRow object representing a single record.</returns>
    ''' <remarks>Returns the first row of data based on the select criteria.</remarks>
    Friend Shared Function GetDataRow() As DataRow

        ' Starts as Nothing so that an empty table yields Nothing instead of a row; callers must
        ' test for that.
        Dim drData As DataRow = Nothing

        ' Reads every row of the table into a DataTable and hands back only the first. With no
        ' ORDER BY, SQL Server does not define which row comes first, so with several rows the
        ' result can differ between calls.
        Try

            ' Holds the unfiltered SELECT of all seven columns.
            Dim strSQL As String

            ' The column order here decides the column order of the returned row's table.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Opened here and disposed before the method returns.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter runs the command through Fill.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' The table is given the database table's name, so the returned row's
                        ' Table.TableName is tInspectionTemplate.
                        Using dtTable As New DataTable("tInspectionTemplate")

                            ' Fill the table structure to populate the columns collection
                            daAdapter.Fill(dtTable)

                            ' Process only if
                            If dtTable.Rows.Count > 0 Then
                                ' Rows(0) is taken only when the fill produced at least one row;
                                ' indexing an empty Rows collection would throw instead.
                                drData = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closed before the row is returned; the row holds its values in memory and needs
                ' no connection.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort is passed on untouched.
            Throw

        Catch ex As Exception
            ' Any read failure is wrapped with the GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Also reached when the table was empty, returning Nothing.
        Return drData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    ''' <remarks>Returns the first row of data based on the select criteria.</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless a matching row is found.
        Dim drData As DataRow = Nothing

        ' Builds an equality filter from the parameters and returns the first matching row, or
        ' Nothing when none match. With no parameters the WHERE clause is dropped, and the method
        ' behaves like the parameterless GetDataRow.
        Try

            ' Starts as the unfiltered SELECT and gains a WHERE clause below.
            Dim strSQL As String
            ' Loop variable for the filter parameters.
            Dim spParam As SqlParameter
            ' One equality term per parameter.
            Dim asFilterFields As New List(Of String)

            ' Same column list as every other read in this file.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter name doubles as a column name. It must start with @, and once the @
            ' is removed it must name a column of tInspectionTemplate.
            For Each spParam In aspParams
                ' A missing @ throws before the server is contacted.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes @ from both ends of the name. For example, @InspectionTemplateKey
                ' with value A1 becomes [InspectionTemplateKey] = @InspectionTemplateKey, and the
                ' value A1 travels only as a parameter.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Several parameters are combined with AND, so a row must match all of them. For
            ' example, key and header parameters give WHERE [InspectionTemplateKey] =
            ' @InspectionTemplateKey AND [InspectionTemplateHeader] = @InspectionTemplateHeader.
            If asFilterFields.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which gives the same text as the
                ' String.Join used by the Update overloads.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The connection opens only after the SQL text has passed the name checks.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The caller's parameters are added unchanged in the comment-marked line below, so
                ' their values and types are the caller's.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill runs the filtered command once.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' A temporary table; only its first row leaves the method.
                        Using dtTable As New DataTable("tInspectionTemplate")

                            ' Fill the table structure to populate the columns collection
                            daAdapter.Fill(dtTable)

                            ' Process only if
                            If dtTable.Rows.Count > 0 Then
                                ' With several matches, which one comes first is left to the
                                ' server, since the query has no ORDER BY.
                                drData = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' The connection is released before the row is returned.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' A missing-@ error and a server error both arrive wrapped with the GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Nothing when no row matched the filters.
        Return drData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    ''' <remarks>Returns the first row of data based on the select criteria.</remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing unless the LIKE query returns rows.
        Dim drData As DataRow = Nothing

        ' Works like GetDataRow with parameters, except that string values are matched with LIKE,
        ' so % and _ in the value act as wildcards. Every other value type, DBNull included, is
        ' still matched with =. Returns the first match or Nothing.
        Try

            ' The SELECT text, to be extended with the mixed LIKE and = terms.
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' Collects one term per parameter, LIKE or equality.
            Dim asFilterFields As New List(Of String)

            ' All seven columns are selected whatever the filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter must be named after a column and carry the @ prefix.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice depends on the runtime type of Value, not on SqlDbType. For example,
                ' Value Insp% on @InspectionTemplateHeader gives [InspectionTemplateHeader] LIKE
                ' @InspectionTemplateHeader and matches any header starting with Insp. A Boolean
                ' on @InspectionTemplateIsActive stays an equality test.
                If TypeOf spParam.Value Is String Then
                    ' A string without wildcards, such as Insp, behaves as an exact match under
                    ' LIKE, apart from trailing-space handling in SQL Server comparisons.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull value lands here and produces an equality test against NULL, which
                    ' matches no row under the default ANSI_NULLS ON setting.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Terms are ANDed, so every filter must hold.
            If asFilterFields.Count > 0 Then
                ' With no parameters the WHERE clause is omitted entirely.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Opened here and disposed before returning.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The LIKE pattern is bound as a parameter, so its quotes need no escaping.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill executes the query once.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Temporary table; only the first row is returned.
                        Using dtTable As New DataTable("tInspectionTemplate")

                            ' Fill the table structure to populate the columns collection
                            daAdapter.Fill(dtTable)

                            ' Process only if
                            If dtTable.Rows.Count > 0 Then
                                ' The first of possibly many matches; wildcard patterns often
                                ' match several rows.
                                drData = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Connection closed before the row leaves the method.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' The message uses the GetDataRow label, the same text the non-LIKE overloads use.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Nothing when the pattern matched no row.
        Return drData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    ''' <remarks>Returns the first and selected row.</remarks>
    Friend Shared Function GetDataRow(ByVal guidInspectionTemplateID As Guid) As DataRow

        ' Nothing unless a row carries this ID.
        Dim drData As DataRow = Nothing

        ' Fetches the row with the given InspectionTemplateID, or Nothing when the key is absent.
        ' Because the filter is a single key equality, Rows(0) is the only row whenever the ID is
        ' unique.
        Try

            ' Fixed text; the key is the only parameter.
            Dim strSQL As String

            ' The filter is on the ID column alone.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' A connection of its own, released before returning.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The command gets a single parameter, and AddWithValue infers its SQL type,
                ' UniqueIdentifier, from the Guid argument.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' The adapter fills a throwaway table.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Named after the database table, as in the other GetDataRow overloads.
                        Using dtTable As New DataTable("tInspectionTemplate")

                            ' Fill the table structure to populate the columns collection
                            daAdapter.Fill(dtTable)

                            ' Process only if
                            If dtTable.Rows.Count > 0 Then
                                ' The found row; its Item values can be read after the connection
                                ' closes.
                                drData = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closed before the row is handed back.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort not wrapped.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Nothing signals that no row has this key.
        Return drData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable() As DataTable

        ' Left unassigned until the fill. If anything fails, the catch throws, so the Return below
        ' runs only after a successful fill.
        Dim dtData As DataTable

        ' Returns the whole table as a new DataTable named tInspectionTemplate, which the caller
        ' owns. An empty database table gives a DataTable with columns and zero rows, not Nothing.
        Try

            ' Unfiltered SELECT.
            Dim strSQL As String

            ' All rows, all seven columns, in server order.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Opened for this read only.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The command has no parameters.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Disposing the adapter does not dispose the table it filled.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Created inside the adapter's Using but not disposed with it, because the
                        ' table is the return value.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Fill opens a closed connection itself and closes it again. Here the
                        ' connection was opened above, so Fill leaves it open, and the Using
                        ' closes it.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' The table holds its data in memory after this close.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Always a table here, possibly with zero rows.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' Assigned by the fill below.
        Dim dtData As DataTable

        ' Returns the same rows as GetDataTable, sorted by the server when strOrderBy has text.
        ' Nothing, an empty string and blank spaces all give the unsorted query, because
        ' IsNullOrWhiteSpace tests for all three.
        Try

            ' Built in one expression together with the optional sort.
            Dim strSQL As String

            ' strOrderBy is pasted into the SQL text as is, not sent as a parameter.
            ' "[InspectionTemplateOrder], [InspectionTemplateKey]" yields "... ORDER BY
            ' [InspectionTemplateOrder], [InspectionTemplateKey]". It must be a valid ORDER BY
            ' list built in code; an empty string leaves out the ORDER BY.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' The server parses the sort text when the command runs, after this connection opens.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' A bad column name in strOrderBy fails at Fill, not at this constructor.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter keeps the server's row order when filling.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' The rows land in the table in the sorted order.
                        dtData = New DataTable("tInspectionTemplate")
                        ' After the fill, row 0 is the first row under strOrderBy.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Connection closed; the sorted table is already in memory.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' The error label says GetDataTable although this is the sorting variant.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The sorted table, or an empty one with columns.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Assigned by the fill.
        Dim dtData As DataTable

        ' Returns every row that matches all the equality filters, possibly none. With no
        ' parameters it returns the whole table.
        Try

            ' SELECT text that gains a WHERE when parameters are given.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' One equality term per parameter.
            Dim asFilterFields As New List(Of String)

            ' Base query over all columns.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each name is checked and turned into a column reference.
            For Each spParam In aspParams
                ' Names must begin with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @InspectionTemplateOrder with value 2 yields
                ' [InspectionTemplateOrder] = @InspectionTemplateOrder, which selects rows whose
                ' order is 2.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' The WHERE clause is added only when at least one term exists.
            If asFilterFields.Count > 0 Then
                ' Terms are joined with AND.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The connection is opened after the text is complete.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The caller's parameters are bound by name to the placeholders built above.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill runs the filtered query.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' New table per call, owned by the caller.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Zero matches still leave the columns in place.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Connection released before returning.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' All matching rows.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Filters as GetDataTable(ParamArray) does, then sorts. For example, strOrderBy
        ' [InspectionTemplateOrder] with one filter on @InspectionTemplateHeader gives ... WHERE
        ' [InspectionTemplateHeader] = @InspectionTemplateHeader ORDER BY
        ' [InspectionTemplateOrder].
        Try

            ' Grows in two steps: the WHERE first, then the ORDER BY.
            Dim strSQL As String
            ' Loop variable for the filters.
            Dim spParam As SqlParameter
            ' Equality terms only; this variant never uses LIKE.
            Dim asFilterFields As New List(Of String)

            ' Base SELECT.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Every parameter becomes one term.
            For Each spParam In aspParams
                ' A missing @ fails before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with @ trimmed.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' No parameters means no WHERE, so the whole table is sorted.
            If asFilterFields.Count > 0 Then
                ' ANDed equality terms.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' ORDER BY is appended after the WHERE built above, the order T-SQL requires.
            ' strOrderBy is raw SQL text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Opened for this one read.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The filter values are bound as parameters; only strOrderBy is spliced into the
                ' text.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill keeps the server's sorted order.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' New table for the caller.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Rows are stored in ORDER BY order.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Released before returning.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' Same GetDataTable label as the unsorted forms.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Filtered, sorted rows.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Returns every row that matches, with string values compared by LIKE and all other values
        ' by =. For example, @InspectionTemplateKey = A% together with @InspectionTemplateIsActive
        ' = True returns active rows whose key starts with A.
        Try

            ' SELECT text plus the optional WHERE.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed LIKE and equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter yields one term.
            For Each spParam In aspParams
                ' Names need the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Only a String Value switches to LIKE, whatever SqlDbType the caller set.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the string are interpreted by SQL Server's LIKE.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, Booleans, dates, Guids and DBNull use equality.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Terms are required to hold together.
            If asFilterFields.Count > 0 Then
                ' Joined with AND.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Own connection, released at End Using.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parameter values, patterns included, stay out of the SQL text.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill runs the query.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' The caller gets a fresh table.
                        dtData = New DataTable("tInspectionTemplate")
                        ' An empty result still has columns.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Closed before returning.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' The label reads GetDataTable for this LIKE variant too.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' All rows matching the mixed filter.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' LIKE filtering as in GetDataTableLike, followed by the optional server-side sort.
        Try

            ' The WHERE is appended first, then the ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Terms collected per parameter.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Name check and term building.
            For Each spParam In aspParams
                ' Names without @ are refused.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' For example, @InspectionTemplateHeader = %Roof% matches headers containing
                    ' Roof anywhere.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only if terms exist.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Whitespace-only sort text is ignored, and the rows then come back in an order the
            ' server does not define.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parameters are bound by name.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Fill keeps the sorted order.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' New table.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Rows arrive sorted.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The filtered, sorted table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable(ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Returns a DataTable holding the one row for this key, or an empty DataTable with columns
        ' when the key is absent. Unlike GetDataRow(Guid), the caller never receives Nothing.
        Try

            ' Fixed query with one parameter.
            Dim strSQL As String

            ' Key equality filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' One parameter command.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The Guid's type leads AddWithValue to UniqueIdentifier.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Fill runs the key lookup.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' New table per call.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Zero or more rows, depending on how many rows carry this ID.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Closed before returning.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The key's rows, or an empty table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Sorting changes nothing when the key matches at most one row. The server still parses
        ' the ORDER BY text, though, so invalid text fails the call even when no row is found.
        Try

            ' Built in one expression.
            Dim strSQL As String

            ' strOrderBy is appended verbatim after the ID filter and must be a valid ORDER BY list.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Key bound as a parameter; the sort text is not.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' UniqueIdentifier is inferred from the Guid.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Adapter for the single fill.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Caller-owned table.
                        dtData = New DataTable("tInspectionTemplate")
                        ' Rows in the requested order.
                        daAdapter.Fill(dtData)
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The key's rows in sorted order.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet() As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Returns the same rows as GetDataTable wrapped in a new DataSet. Fill with a table name
        ' creates a DataTable called tInspectionTemplate inside it, so callers reach the data
        ' through Tables("tInspectionTemplate") or Tables(0).
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' No parameters.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter fills the DataSet below.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' A fresh DataSet per call; nothing is shared between calls.
                        dsData = New DataSet
                        ' The second argument names the DataTable that Fill creates in the
                        ' DataSet.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Closed; the DataSet is in memory.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet with one table, possibly empty.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Sorted form of GetDataSet. The sort happens on the server before Fill, so the
        ' DataTable's rows arrive in that order.
        Try

            ' Built in one expression with the optional sort.
            Dim strSQL As String

            ' The ORDER BY text is concatenated into the query unchanged; an empty value leaves it out.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parsing of the sort text happens at Fill.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Adapter for the fill.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Table tInspectionTemplate, sorted.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort passes through.
            Throw

        Catch ex As Exception
            ' GetDataSet label for the sort variant.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality-filtered read returned as a DataSet. Each parameter narrows the result, and
        ' none returns the whole table.
        Try

            ' SELECT plus optional WHERE.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter becomes a column test.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @InspectionTemplateIsActive with True gives
                ' [InspectionTemplateIsActive] = @InspectionTemplateIsActive, selecting active
                ' rows.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only when needed.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Caller parameters are bound by name.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table created by Fill.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows in one table.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality filter, then server-side sort, returned in a DataSet.
        Try

            ' WHERE first, then ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the parameter names.
            For Each spParam In aspParams
                ' A missing @ is refused.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column name from the trimmed parameter name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The sort is appended after the WHERE, because T-SQL does not accept an ORDER BY
            ' placed before a WHERE.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Filter values are bound as parameters.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Sorted rows in the named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The filtered, sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' DataSet form of the LIKE read: strings are matched by pattern, other values by equality.
        Try

            ' SELECT plus optional WHERE.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The runtime type of Value decides between LIKE and =.
                If TypeOf spParam.Value Is String Then
                    ' For example, @InspectionTemplateKey = _1 matches two-character keys ending
                    ' in 1, since _ stands for exactly one character.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Equality for non-strings.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Patterns are bound as parameters.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The LIKE matches.
        Return dsData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' LIKE filtering, then sorting, returned as a DataSet.
        Try

            ' SELECT text built in steps.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Names are checked and converted.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A String value selects LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The pattern stays a parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other types use =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The ORDER BY clause is added last, after the WHERE clause.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parameters bound by name.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Sorted matches in the named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' The sorted LIKE matches.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet(ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Key lookup returned as a DataSet: its tInspectionTemplate table holds the row with this
        ' ID, or no rows.
        Try

            ' Fixed query text.
            Dim strSQL As String

            ' ID equality filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Single-parameter command.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' UniqueIdentifier is inferred from the Guid.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Table named tInspectionTemplate.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet for this key.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Key lookup with an ORDER BY that the server still parses even though one key selects at
        ' most its own rows.
        Try

            ' Built in one expression.
            Dim strSQL As String

            ' Blank sort text leaves the query ending at the key filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The key is bound as a parameter; the sort text is part of the SQL.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Guid parameter.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted DataSet for this key.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Runs the same query as GetDataSet(Guid) and returns the same shape, a DataSet whose
        ' tInspectionTemplate table has zero or one row for this key. Only the error label
        ' differs.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Single parameter.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Guid bound by AddWithValue.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' The only place the GetRecord label appears for this query.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet holding the record, or an empty table.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' The DataSet holds every row that matches the equality filters, not only one. With no
        ' parameters it holds the whole table.
        Try

            ' SELECT plus optional WHERE.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter names a column.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed name in brackets, compared with the parameter.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parameters bound by name.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' All matching rows.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' GetRecord with LIKE for string values: all matching rows, in one DataSet table.
        Try

            ' SELECT plus optional WHERE.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern bound as a parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Parameters bound by name.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' Add the parameter
                    sqlCommand.Parameters.AddRange(aspParams)
                    ' Adapter.
                    Using daAdapter As New SqlDataAdapter(sqlCommand)
                        ' Fresh DataSet.
                        dsData = New DataSet
                        ' Named table.
                        daAdapter.Fill(dsData, "tInspectionTemplate")
                    End Using
                End Using
                ' Released.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label, shared with the non-LIKE form.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' All pattern matches.
        Return dsData

    End Function


    ''' <summary>
    ''' Caller-connection version of the parameterless GetDataRow: returns the first row the server
    ''' sends, or Nothing for an empty table. The connection may be open or closed.
    ''' SqlDataAdapter.Fill opens a closed connection for the fill and closes it again, and it
    ''' leaves an open connection open.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Nothing unless the table has rows.
        Dim drData As DataRow = Nothing

        ' Reads the whole table to return its first row.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' No ORDER BY, so the first row is whichever the server sends first.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' No transaction is passed, so the connection must not have one pending.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Adapter over the caller's connection.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' Taken only when the table is not empty.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' The caller's connection is untouched by the failure handling.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First row or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Caller-connection version of the filtered GetDataRow: one equality term per parameter,
    ''' joined with AND, returning the first match or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless something matches.
        Dim drData As DataRow = Nothing

        ' Builds the filter, then reads through the caller's connection.
        Try

            ' SQL text in steps.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter becomes a term.
            For Each spParam In aspParams
                ' Names need the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes from trimming the @.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Runs outside any transaction on the caller's connection.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Fill opens the connection only if it is closed.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' First of the matches.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First match or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Caller-connection version of GetDataRowLike: string values are matched as LIKE patterns,
    ''' others by equality, and the first match or Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless the query finds rows.
        Dim drData As DataRow = Nothing

        ' The filter is built before any database work.
        Try

            ' SQL text in steps.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A String Value selects LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards % and _ take effect.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Other values compare with =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Caller's connection, no transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' First match only.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First match or Nothing.
        Return drData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    ''' <remarks>Returns the first and selected row.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataRow

        ' Nothing unless the key exists.
        Dim drData As DataRow = Nothing

        ' Key lookup on the caller's connection, returning the row or Nothing. The connection may
        ' be closed, since Fill opens and closes it as needed.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' No transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' The row for this key.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataRow label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Row or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Whole table read through the caller's connection into a new DataTable, which has zero
        ' rows when the database table is empty.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' No transaction, so the connection must not be inside one.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Fill opens a closed connection for the read only.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Caller-owned table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' All rows loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Full table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Sorted whole-table read on the caller's connection.
        Try

            ' Built in one expression.
            Dim strSQL As String

            ' strOrderBy is raw SQL appended to the query and must be a valid ORDER BY list.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' The sort text is parsed when the adapter runs the command.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Caller-owned table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Rows in the requested order.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Equality-filtered read on the caller's connection; returns all matches, with none giving
        ' an empty table.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Each parameter becomes a term.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, @InspectionTemplateHeader with value Engine yields
                ' [InspectionTemplateHeader] = @InspectionTemplateHeader.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Matches loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Equality filter and sort on the caller's connection.
        Try

            ' WHERE, then ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed name as column.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The sort goes last; blank text omits it.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted matches.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Filtered, sorted table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' LIKE read on the caller's connection, returning all matches.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A String value selects LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others use =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Matches loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' LIKE filtering and sorting on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sorting text is appended last.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted matches.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted LIKE matches.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Key lookup on the caller's connection, returning a table with zero or more rows for this
        ' ID.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid bound with an inferred type.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Key rows loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Key rows or an empty table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Key lookup with a sort on the caller's connection; the sort text must be valid even when
        ' no row matches.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' Blank sort text ends the query at the key filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted key rows.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted table for the key.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Whole-table read on the caller's connection, wrapped in a DataSet with one table named
        ' tInspectionTemplate.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table created by Fill.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet with the whole table.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Sorted whole-table DataSet on the caller's connection.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' The ORDER BY text is appended as is; an empty string leaves it out.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted rows in the named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality-filtered DataSet on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column from the trimmed name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality filter and sort into a DataSet on the caller's connection.
        Try

            ' WHERE, then ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sort appended last, only when it has text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Filtered, sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' LIKE read into a DataSet on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dsData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' LIKE filter and sort into a DataSet on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sort last, only with text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted pattern matches.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Key lookup into a DataSet on the caller's connection.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet for the key.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Key lookup with a sort into a DataSet on the caller's connection.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' Blank sort text ends the query at the key filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted DataSet for the key.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Same query as GetDataSet(scConnection, Guid); only the error label reads GetRecord.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Record DataSet, possibly empty.
        Return dsData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' All rows matching the equality filters, on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' GetRecord with LIKE on the caller's connection.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' No transaction.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dsData

    End Function


    ''' <summary>
    ''' Transaction form of the parameterless GetDataRow. Reading on the caller's transaction lets
    ''' it see rows that the same transaction inserted or changed before commit, and SqlClient
    ''' requires the transaction on the command whenever the connection has one pending.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Nothing unless rows exist.
        Dim drData As DataRow = Nothing

        ' Reads the whole table inside the transaction and keeps the first row.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows, in an order the server does not define.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' The transaction must be the one active on scConnection.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' First row only.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' The transaction is not rolled back here.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First row or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Transaction form of the filtered GetDataRow. For example, after Insert with this
    ''' transaction, filtering on the new key's header returns the uncommitted row.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless something matches.
        Dim drData As DataRow = Nothing

        ' Builds the filter, then reads inside the transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' First match.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' No rollback here.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First match or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Transaction form of GetDataRowLike: string values use LIKE, others use equality, and the
    ''' first match or Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless something matches.
        Dim drData As DataRow = Nothing

        ' The filter is built before the command joins the transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' First match.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using


        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' No rollback here.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' First match or Nothing.
        Return drData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    ''' <remarks>Returns the first and selected row.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid) As DataRow

        ' Nothing unless the key exists in the transaction's view.
        Dim drData As DataRow = Nothing

        ' Key lookup inside the caller's transaction, so a row inserted earlier in the same
        ' transaction is found before commit, and a row deleted earlier in it is not.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Temporary table.
                    Using dtTable As New DataTable("tInspectionTemplate")

                        ' Fill the table structure to populate the columns collection
                        daAdapter.Fill(dtTable)

                        ' Process only if
                        If dtTable.Rows.Count > 0 Then
                            ' The row for this key.
                            drData = dtTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' No rollback here.
            Throw New ApplicationException("clstInspectionTemplate.GetDataRow: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Row or Nothing.
        Return drData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Whole-table read inside the caller's transaction, including its uncommitted changes.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' All rows loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Full table as the transaction sees it.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Sorted whole-table read inside the caller's transaction.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' strOrderBy is raw SQL text; it must be valid or the command fails inside the
            ' transaction.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted rows.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Equality-filtered read inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Matches loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Equality filter and sort inside the caller's transaction.
        Try

            ' WHERE, then ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sort last, only with text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted matches.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Filtered, sorted table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' LIKE read inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Matches loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataTable object based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the requested data.</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' LIKE filter and sort inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' The sort text goes last.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted matches.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted pattern matches.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Key lookup into a DataTable inside the caller's transaction.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Key rows loaded.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Key rows or an empty table.
        Return dtData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataTable object.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid) As DataTable

        ' Filled below.
        Dim dtData As DataTable

        ' Sorted key lookup inside the caller's transaction.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' Blank sort text ends the query at the key filter.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' New table.
                    dtData = New DataTable("tInspectionTemplate")
                    ' Sorted key rows.
                    daAdapter.Fill(dtData)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataTable label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataTable: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted key table.
        Return dtData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Whole-table DataSet inside the caller's transaction.
        Try

            ' Unfiltered query.
            Dim strSQL As String

            ' All rows.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet with the whole table.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on all records of the database table.
    ''' </summary>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Sorted whole-table DataSet inside the caller's transaction.
        Try

            ' One-expression build.
            Dim strSQL As String

            ' Blank sort text gives the unsorted query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality-filtered DataSet inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Equality filter and sort into a DataSet inside the caller's transaction.
        Try

            ' WHERE, then ORDER BY.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sort last, only with text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Filtered, sorted DataSet.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' LIKE read into a DataSet inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dsData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' LIKE filter and sort into a DataSet inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Sort last, only with text.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Sorted named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Sorted pattern matches.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object, based on the filter information of the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Key lookup into a DataSet inside the caller's transaction.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetDataSet label.
            Throw New ApplicationException("clstInspectionTemplate.GetDataSet: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' DataSet for the key.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' Same query as the transaction GetDataSet(Guid); only the error label reads GetRecord.
        Try

            ' Fixed query.
            Dim strSQL As String

            ' ID equality.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Record DataSet, possibly empty.
        Return dsData

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' All rows matching the equality filters inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Equality terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' Terms from the names.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trimmed column name.
                asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Matching rows.
        Return dsData

    End Function


    ''' <summary>
    ''' Returns a System.Data.DataSet object containing information of a single record, based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataSet object containing the requested data.</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Filled below.
        Dim dsData As DataSet

        ' GetRecord with LIKE inside the caller's transaction.
        Try

            ' SQL text.
            Dim strSQL As String
            ' Loop variable.
            Dim spParam As SqlParameter
            ' Mixed terms.
            Dim asFilterFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [InspectionTemplateID], [InspectionTemplateHeader], [InspectionTemplateOrder], [InspectionTemplateKey], [InspectionTemplateValue], [InspectionTemplateDefault], [InspectionTemplateIsActive] FROM [tInspectionTemplate]"

            ' One term per parameter.
            For Each spParam In aspParams
                ' The @ prefix is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Strings get LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern parameter.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Others get =.
                    asFilterFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' WHERE only with terms.
            If asFilterFields.Count > 0 Then
                ' AND-joined.
                strSQL &= " WHERE " & Join(asFilterFields.ToArray, " AND ")
            End If

            ' Transaction attached.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add the parameter
                sqlCommand.Parameters.AddRange(aspParams)
                ' Adapter.
                Using daAdapter As New SqlDataAdapter(sqlCommand)
                    ' Fresh DataSet.
                    dsData = New DataSet
                    ' Named table.
                    daAdapter.Fill(dsData, "tInspectionTemplate")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' GetRecord label.
            Throw New ApplicationException("clstInspectionTemplate.GetRecord: Error retrieving data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' Pattern matches.
        Return dsData

    End Function

#End Region


#Region " Methods for Deleting Data "

    ''' <summary>
    ''' Deletes a record from the database table, based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Delete(ByVal guidInspectionTemplateID As Guid)

        ' Removes the row whose InspectionTemplateID equals the argument, on a connection opened
        ' here. A key that matches nothing deletes nothing and raises no error, because the
        ' affected-row count is not checked.
        Try

            ' Fixed statement.
            Dim strSQL As String

            ' Parameterized, so only the key value reaches the server, as data.
            strSQL = "DELETE FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Own connection, disposed even if the delete fails.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' Single-parameter command.
                Using sqlCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid.
                    sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                    ' Runs the delete; the returned count is not used.
                    sqlCommand.ExecuteNonQuery()
                End Using
                ' Closed before End Using disposes it.
                scConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Server errors, such as a constraint that blocks the delete, arrive wrapped with the
            ' Delete label.
            Throw New ApplicationException("clstInspectionTemplate.Delete: Error deleting data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Deletes a record from the database table, based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidInspectionTemplateID As Guid)

        ' The caller's connection must be open for ExecuteNonQuery, and it stays open afterwards.
        ' It must have no pending transaction, since none is passed.
        Try

            ' Fixed statement.
            Dim strSQL As String

            ' Key equality delete.
            strSQL = "DELETE FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Only the command is disposed.
            Using sqlCommand As New SqlCommand(strSQL, scConnection)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' The count is ignored.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Delete label.
            Throw New ApplicationException("clstInspectionTemplate.Delete: Error deleting data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Deletes a record from the database table, based on the supplied parameters.
    ''' </summary>
    ''' <param name="guidInspectionTemplateID">Parameter "guidInspectionTemplateID" of type Guid.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidInspectionTemplateID As Guid)

        ' Delete enlisted in the caller's transaction; a rollback restores the row, and reads on
        ' the same transaction stop seeing it at once.
        Try

            ' Fixed statement.
            Dim strSQL As String

            ' Key equality delete.
            strSQL = "DELETE FROM [tInspectionTemplate] WHERE [InspectionTemplateID] = @InspectionTemplateID"

            ' Transaction attached; it must belong to scConnection.
            Using sqlCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Guid parameter.
                sqlCommand.Parameters.AddWithValue("@InspectionTemplateID", guidInspectionTemplateID)
                ' The count is ignored.
                sqlCommand.ExecuteNonQuery()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' No rollback here; the caller decides.
            Throw New ApplicationException("clstInspectionTemplate.Delete: Error deleting data from table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Sub

#End Region


#Region " Methods forlookup Data "

    ''' <summary>
    ''' Returns a System.Data.DataRow object representing a single record based on the supplied parameters and the specified filter.
    ''' </summary>
    ''' <param name="dtTable">Parameter of type DataTable where the lookup will be conducted.</param>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataRow object representing a single table record.</returns>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Loop variable over the lookup parameters.
        Dim spParam As SqlParameter
        ' Filter-expression terms, one per parameter.
        Dim asLookupFields As New List(Of String)
        ' Rows returned by DataTable.Select.
        Dim asResult() As DataRow

        ' Filters rows already held in memory with DataTable.Select, without querying SQL Server,
        ' so it works on any DataTable the caller passes, such as one from GetDataTable. Each
        ' parameter becomes a filter-expression term, the terms are joined with AND, and the first
        ' matching row of the source table is returned, or Nothing.
        Try

            ' With no parameters the filter string is empty and Select returns all rows, so the
            ' result is the table's first row, or Nothing if it has none.
            For Each spParam In aspParams
                ' SqlParameter objects serve only as name-value pairs here; no SqlClient command
                ' is involved.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names come from Substring(1), which drops exactly one leading character,
                ' the @ checked above. Values are written into the expression text instead of
                ' being bound, so they must be quoted and formatted in DataColumn expression
                ' syntax.
                If TypeOf spParam.Value Is String Then
                    ' Single quotes inside the value are doubled so they stay inside the literal.
                    ' For example, @InspectionTemplateKey with value it's gives
                    ' InspectionTemplateKey = 'it''s'. This is an exact comparison, with no
                    ' wildcards.
                    asLookupFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Concatenating a Boolean with a string in Visual Basic gives True or False,
                    ' so the term reads, for example, InspectionTemplateIsActive = 'True', which
                    ' Select compares with the Boolean column.
                    asLookupFields.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are wrapped in # marks, the date-literal delimiter of DataColumn
                    ' expressions, and formatted with the invariant culture's general pattern,
                    ' month before day. The text therefore reads the same whatever the machine's
                    ' regional settings.
                    asLookupFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' IsNumeric accepts any number type; strings never get here because the first
                    ' branch takes them. The invariant format keeps a dot as the decimal
                    ' separator, so 2.5 stays 2.5 instead of becoming 2,5 under a culture that
                    ' uses commas, which the expression parser would misread.
                    asLookupFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other value type is refused, Guid included, so this function cannot look
                    ' up by InspectionTemplateID. A DBNull value is refused too, with
                    ' System.DBNull in the message. A value of Nothing also ends here, where
                    ' reading its type fails, and either way the caller receives the wrapped
                    ' ApplicationException.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If

            Next

            ' For example, @InspectionTemplateHeader = Door and @InspectionTemplateOrder = 3 give
            ' the filter InspectionTemplateHeader = 'Door' AND InspectionTemplateOrder = 3. A
            ' column name missing from dtTable makes Select throw, which the catch wraps.
            asResult = dtTable.Select(String.Join(" AND ", asLookupFields.ToArray))

            ' Returns Nothing when no row matches; the Is Nothing test also covers a null array.
            If asResult Is Nothing OrElse asResult.Length = 0 Then
                Return Nothing
            Else
                ' The returned row still belongs to dtTable, so edits to it change the caller's
                ' table.
                Return asResult(0)
            End If

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the LookupDataRowFromTable label; unsupported types and bad column
            ' names both end here.
            Throw New ApplicationException("clstInspectionTemplate.LookupDataRowFromTable: Error filtering data in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a System.Data.DataTable object containing the records that match the supplied parameters.
    ''' </summary>
    ''' <param name="dtTable">Parameter of type DataTable where the lookup will be conducted.</param>
    ''' <param name="aspParams">An array of SqlParameter objects that will be used to filter the returned data.</param>
    ''' <returns>A System.Data.DataTable object containing the matching records.</returns>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Loop variable.
        Dim spParam As SqlParameter
        ' Filter-expression terms.
        Dim asLookupFields As New List(Of String)
        ' Rows selected from the source table.
        Dim asResult() As DataRow
        ' Row being copied.
        Dim drRow As DataRow
        ' The result table, created from the source's schema.
        Dim dtResult As DataTable

        ' Same filter construction as LookupDataRowFromTable, but every match is copied into a new
        ' table with the source's schema, so the result is independent of dtTable.
        Try

            ' Clone copies columns and constraints but no rows. It runs first so that the result
            ' has the right columns even when nothing matches.
            dtResult = dtTable.Clone()

            ' No parameters give an empty filter, so every source row is copied.
            For Each spParam In aspParams
                ' The @ prefix is required even though no SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column name from Substring(1); string literals get their quotes doubled.
                If TypeOf spParam.Value Is String Then
                    ' For example, value a'b becomes 'a''b' inside the expression.
                    asLookupFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans become the text True or False inside quotes.
                    asLookupFields.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Invariant general date pattern between # marks.
                    asLookupFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Invariant number text, with a dot for decimals.
                    asLookupFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type, Guid and DBNull included, is refused with its type name.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If

            Next

            ' Terms joined with AND and evaluated by DataTable.Select against the in-memory rows.
            asResult = dtTable.Select(String.Join(" AND ", asLookupFields.ToArray))

            ' Select returns an array, possibly empty; an empty array leaves dtResult with columns
            ' and zero rows.
            If Not asResult Is Nothing Then
                For Each drRow In asResult
                    ' ImportRow copies the values and the row state. An edit to a result row does
                    ' not reach dtTable, and a row that was Modified in the source is still
                    ' Modified in the result.
                    dtResult.ImportRow(drRow)
                Next
            End If

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Abort rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the LookupDataTableFromTable label.
            Throw New ApplicationException("clstInspectionTemplate.LookupDataTableFromTable: Error filtering data in table " & Chr(34) & "tInspectionTemplate" & Chr(34) & ": " & ex.Message, ex)

        End Try

        ' dtResult is assigned only inside Try, and the catch always throws, so whenever this
        ' Return runs it has a table.
        Return dtResult

    End Function

#End Region

    ''' <summary>
    ''' Returns the InspectionTemplateID of the row whose key and header both equal the arguments.
    ''' No Try/Catch surrounds this code, unlike every other method here, so a SqlException or a
    ''' conversion error reaches the caller unwrapped.
    ''' </summary>
    Friend Shared Function GetID(ByVal strHeader As String, ByVal strKey As String) As Guid

        ' Plain equality on both columns; no LIKE and no wildcards.
        Dim strSQL As String
        ' Only the ID column is selected, so Item(0) below is that ID.
        strSQL = "SELECT InspectionTemplateID FROM tInspectionTemplate WHERE (InspectionTemplateKey = @InspectionTemplateKey) AND (InspectionTemplateHeader = @InspectionTemplateHeader)"

        ' Assigning Nothing sets the Guid result to its default value, and that default is what
        ' the caller gets when no row matches.
        GetID = Nothing
        ' The connection is disposed at End Using even if reading fails.
        Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            ' Built before Open; the command needs the connection open only when it runs.
            Dim sqlCommand As New SqlCommand(strSQL, scConnection)
            ' Opened before ExecuteReader, which requires an open connection.
            scConnection.Open()
            ' Parameters are bound by name, so adding the header before the key is fine although
            ' the SQL names the key first. AddWithValue infers NVarChar from each string.
            sqlCommand.Parameters.AddWithValue("@InspectionTemplateHeader", strHeader).Value = strHeader
            ' The key parameter, bound by name like the header.
            sqlCommand.Parameters.AddWithValue("@InspectionTemplateKey", strKey).Value = strKey
            ' A forward-only reader over the matching IDs.
            Dim sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
            ' Reads every matching row and keeps overwriting the result, so when several rows
            ' share this header and key, the last row read wins. Which row that is depends on
            ' server order, since the query has no ORDER BY.
            While sqlReader.Read()
                ' Item(0) returns Object. The file's Option Strict Off lets it be assigned to the
                ' Guid result through a run-time conversion, which succeeds for a uniqueidentifier
                ' column value.
                GetID = sqlReader.Item(0)
            End While
            ' Closed explicitly because the reader is not in a Using block; the connection's End
            ' Using then disposes the connection.
            sqlReader.Close()
            ' Close comes before the Dispose at End Using, which then has nothing left to close.
            scConnection.Close()
        End Using

    End Function
End Class
