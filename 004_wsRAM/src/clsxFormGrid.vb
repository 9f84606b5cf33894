' Writes single rows into the xFormGrid table with parameterised INSERT statements, in shared
' methods that differ in who supplies the connection and who supplies the FormGridID key. Methods
' without a connection argument open and close their own SqlConnection from
' ApplicationVariables.gConnectionString, while those taking scConnection run on the caller's
' connection and leave its state alone. Typed-argument methods map each Nothing to DBNull.Value,
' while DataRow methods copy column values as they are. The key is either generated here with
' Guid.NewGuid and handed back, by return value or by writing it into the DataRow, or taken from
' the caller. Every method lets ThreadAbortException pass unchanged and wraps any other failure in
' an ApplicationException that keeps the original as InnerException.
Imports System.Data.SqlClient

''' Class that represents table 'xFormGrid'.
Partial Friend NotInheritable Class clsxFormGrid

#Region " IDAO Methods "

#Region " Insert Methods "

    ''' <summary>
    ''' Inserts one row on a private connection and returns the newly generated FormGridID, so the
    ''' caller learns a key it did not supply. Each of the nine value arguments may be Nothing,
    ''' which stores NULL in that column; for example intFormGridColumWidth = Nothing sends DBNull,
    ''' while 120 sends the Int 120.
    ''' </summary>
    Friend Shared Function Insert(ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, ByVal blnFormGridColumVisible As Nullable(Of Boolean), ByVal blnFormGridColumSort As Nullable(Of Boolean), ByVal intFormGridColumOrder As Nullable(Of Int32), ByVal blnFormGridIsActive As Nullable(Of Boolean), ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As Nullable(Of Int32)) As System.Guid
        ' The Try spans building the SQL, opening the connection and executing, so a failure at
        ' any step, including an unreachable server, reaches the same wrapping handler below.
        Try


            ' Every column is named explicitly and every value is bound by parameter, so the
            ' table's physical column order does not matter and no argument text is spliced into
            ' the statement.
            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            ' The Guid is created before the connection opens; converting it to a string and back
            ' yields an equal Guid, so the value bound below and the value returned are the same
            ' key. If the insert fails, this key is simply dropped with the exception.
            Dim strFormGridID As New System.Guid(System.Guid.NewGuid().ToString())
            ' The connection belongs to this call only: it is opened here and disposed by Using,
            ' so nothing is left open after the method returns, whichever way it exits.
            Using scConn As New SqlConnection(ApplicationVariables.gConnectionString)
                scConn.Open()

                Using myCommand As New SqlCommand(strSQL, scConn)
                    ' The key is bound as UniqueIdentifier; the parameters below follow one
                    ' pattern per column in the INSERT, and each name must match its placeholder
                    ' exactly or SQL Server rejects the statement for an undeclared variable.
                    myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = strFormGridID


                    ' SqlClient treats a parameter whose Value is Nothing as not supplied, so a
                    ' Nothing string is replaced with DBNull.Value to store NULL; an empty string
                    ' is not Nothing and is stored as an empty NVarChar.
                    If strFormName Is Nothing Then
                        myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                    End If

                    If strFormGridName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                    End If

                    If strFormGridColumName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                    End If

                    ' Is Nothing on a Nullable is true only when it has no value; otherwise the
                    ' boxed Boolean reaches the Bit parameter, so True stores 1 and False stores
                    ' 0.
                    If blnFormGridColumVisible Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                    End If

                    If blnFormGridColumSort Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                    End If

                    ' No range check is done on order or width here, so any Int32, zero and
                    ' negative numbers included, goes straight to the table.
                    If intFormGridColumOrder Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                    End If

                    If blnFormGridIsActive Is Nothing Then
                        myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                    End If

                    If strFormGridMachineName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                    End If

                    If intFormGridColumWidth Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                    End If

                    ' The statement inserts one row; the affected-row count that ExecuteNonQuery
                    ' returns is not inspected, so success is signalled only by the absence of an
                    ' exception.
                    myCommand.ExecuteNonQuery()
                End Using

                ' Closes on the normal path; if anything above throws, this line is skipped and
                ' the enclosing Using still disposes and closes the connection.
                scConn.Close()
            End Using
            ' Reached only after ExecuteNonQuery returned without error, so the key handed back
            ' belongs to a row the statement wrote.
            Return strFormGridID


        Catch ex As System.Threading.ThreadAbortException
            ' Throw with no argument rethrows the abort with its stack trace intact, so the
            ' handler below does not turn a thread abort into an ApplicationException.
            Throw

        Catch ex As Exception
            ' Any other failure, such as a connection, constraint or conversion error, becomes an
            ' ApplicationException whose message puts the method and table name before the
            ' original message and whose InnerException is the original. Callers can catch one
            ' type and still inspect the underlying SqlException.
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Function

    ''' <summary>
    ''' Same insert as the method above, but with a FormGridID chosen by the caller, so nothing is
    ''' returned. Because Guid is a value type the key argument cannot be Nothing and the key column
    ''' always receives the given value. Nothing arguments for the other columns map to NULL exactly
    ''' as above.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidFormGridID As System.Guid, ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, ByVal blnFormGridColumVisible As Nullable(Of Boolean), ByVal blnFormGridColumSort As Nullable(Of Boolean), ByVal intFormGridColumOrder As Nullable(Of Int32), ByVal blnFormGridIsActive As Nullable(Of Boolean), ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As Nullable(Of Int32))
        Try


            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            ' Connection handling matches the key-generating overload: opened here, closed on
            ' success and disposed by Using on every exit path.
            Using scConn As New SqlConnection(ApplicationVariables.gConnectionString)
                scConn.Open()

                Using myCommand As New SqlCommand(strSQL, scConn)
                    ' The caller's Guid is bound unchanged; if the table refuses it, for example
                    ' as a key that already exists, the SqlException surfaces through the wrapper
                    ' below.
                    myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID


                    If strFormName Is Nothing Then
                        myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                    End If

                    If strFormGridName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                    End If

                    If strFormGridColumName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                    End If

                    If blnFormGridColumVisible Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                    End If

                    If blnFormGridColumSort Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                    End If

                    If intFormGridColumOrder Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                    End If

                    If blnFormGridIsActive Is Nothing Then
                        myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                    End If

                    If strFormGridMachineName Is Nothing Then
                        myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                    End If

                    If intFormGridColumWidth Is Nothing Then
                        myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                    End If

                    myCommand.ExecuteNonQuery()
                End Using

                ' As in the overload above, this close runs only on success, and the Using covers
                ' the failure path.
                scConn.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Same message text as the key-generating Insert, so the message alone does not show
            ' which Insert overload failed; the InnerException and stack trace do.
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts a row whose values come from a DataRow and assigns the new FormGridID itself,
    ''' writing the key back into that row. The row must have every column read below, named as in
    ''' the table; a missing column makes the indexer throw, and that error reaches the wrapper. Any
    ''' FormGridID already in the row is not sent and is overwritten on success.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal drRow As System.Data.DataRow)
        Try


            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            ' The key is generated before any database work, but it is stored in the row only
            ' after the insert succeeds.
            Dim guid As System.Guid = System.Guid.NewGuid()
            Using scConn As New SqlConnection(ApplicationVariables.gConnectionString)
                scConn.Open()

                Using myCommand As New SqlCommand(strSQL, scConn)
                    myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guid
                    ' Row values are passed as they are, with no Nothing check: a null DataRow
                    ' column already reads as DBNull.Value, so it stores NULL without the mapping
                    ' the typed methods need. SqlClient converts other value types to the declared
                    ' SqlDbType, and a value it cannot convert raises an exception at execution.
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                    myCommand.ExecuteNonQuery()
                    ' Because this runs after ExecuteNonQuery, a failed insert leaves the row's
                    ' FormGridID as it was. Setting a column changes an Unchanged row's RowState
                    ' to Modified, while an Added row stays Added.
                    drRow("FormGridID") = guid

                End Using

                scConn.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.InsertAutoKeys: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts a row from a DataRow using the FormGridID already stored in that row, and leaves the
    ''' row untouched. The key column must hold a Guid or a value SqlClient can convert to
    ''' UniqueIdentifier; a DBNull key is sent as NULL, and whether that is accepted depends on the
    ''' table.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As System.Data.DataRow)
        Try


            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            Using scConn As New SqlConnection(ApplicationVariables.gConnectionString)
                scConn.Open()

                Using myCommand As New SqlCommand(strSQL, scConn)
                    ' Unlike InsertAutoKeys, the key is read from the row rather than generated,
                    ' so two calls with the same row send the same key twice.
                    myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                    ' Nothing is written back to drRow because the stored key is already the one
                    ' in the row.
                    myCommand.ExecuteNonQuery()
                End Using

                scConn.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The message carries the prefix clsxFormGrid.Insert, so failures here read the same
            ' as those from the typed Insert methods; the InnerException stack trace tells them
            ' apart.
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Sub

    ''' <summary>
    ''' Generates and returns a new FormGridID like the first overload, but runs on scConnection
    ''' supplied by the caller. The connection must already be open, since this method neither opens
    ''' nor closes it, which lets several inserts share one connection. The command is built without
    ''' a Transaction, so SqlClient refuses to execute it while the connection has a pending local
    ''' transaction.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, ByVal blnFormGridColumVisible As Nullable(Of Boolean), ByVal blnFormGridColumSort As Nullable(Of Boolean), ByVal intFormGridColumOrder As Nullable(Of Int32), ByVal blnFormGridIsActive As Nullable(Of Boolean), ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As Nullable(Of Int32)) As System.Guid
        Try

            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            Dim strFormGridID As New System.Guid(System.Guid.NewGuid().ToString())
            ' Only the command is owned and disposed here; disposing it does not close
            ' scConnection, so the connection ends in the state it started in.
            Using myCommand As New SqlCommand(strSQL, scConnection)
                myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = strFormGridID


                If strFormName Is Nothing Then
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                End If

                If strFormGridName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                End If

                If strFormGridColumName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                End If

                If blnFormGridColumVisible Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                End If

                If blnFormGridColumSort Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                End If

                If intFormGridColumOrder Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                End If

                If blnFormGridIsActive Is Nothing Then
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                End If

                If strFormGridMachineName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                End If

                If intFormGridColumWidth Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                End If

                ' Even when execution fails this method does not close scConnection; cleaning it
                ' up stays with the caller.
                myCommand.ExecuteNonQuery()
            End Using
            ' As in the first overload, the key is returned only after the insert completed.
            Return strFormGridID


        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged here as in the other methods.
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Function

    ''' <summary>
    ''' The caller supplies both the open connection and the key, so the key is known before the
    ''' insert and the insert shares the caller's connection. Nothing arguments map to NULL exactly
    ''' as in the other typed methods.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal guidFormGridID As System.Guid, ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, ByVal blnFormGridColumVisible As Nullable(Of Boolean), ByVal blnFormGridColumSort As Nullable(Of Boolean), ByVal intFormGridColumOrder As Nullable(Of Int32), ByVal blnFormGridIsActive As Nullable(Of Boolean), ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As Nullable(Of Int32))
        Try

            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            ' No Open or Close here: the command runs on scConnection in whatever state it is in,
            ' so a closed connection fails at ExecuteNonQuery with InvalidOperationException,
            ' which is then wrapped.
            Using myCommand As New SqlCommand(strSQL, scConnection)
                myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID


                If strFormName Is Nothing Then
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                End If

                If strFormGridName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                End If

                If strFormGridColumName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                End If

                If blnFormGridColumVisible Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                End If

                If blnFormGridColumSort Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                End If

                If intFormGridColumOrder Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                End If

                If blnFormGridIsActive Is Nothing Then
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                End If

                If strFormGridMachineName Is Nothing Then
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                End If

                If intFormGridColumWidth Is Nothing Then
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                End If

                myCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Sub

    ''' <summary>
    ''' Generates the key and writes it back like the first InsertAutoKeys, with the same column
    ''' requirements, except that scConnection must already be open and stays open afterwards.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As System.Data.DataRow)
        Try

            Dim strSQL As String = _
"INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) " & _
"VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"


            ' Each call creates its own key, so inserting several rows in sequence on one
            ' connection gives each row a distinct FormGridID.
            Dim guid As System.Guid = System.Guid.NewGuid()
            Using myCommand As New SqlCommand(strSQL, scConnection)
                myCommand.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guid
                myCommand.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                myCommand.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                myCommand.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                myCommand.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                myCommand.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                myCommand.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                myCommand.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                myCommand.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                myCommand.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                myCommand.ExecuteNonQuery()
                ' Written back only after success, so a row whose insert fails keeps its previous
                ' FormGridID while earlier rows in a batch keep theirs.
                drRow("FormGridID") = guid

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Wrapped with the InsertAutoKeys prefix, so failures from this method can be told
            ' apart from the Insert methods by message alone.
            Throw New System.ApplicationException("clsxFormGrid.InsertAutoKeys: Error inserting record to table ""xFormGrid"": " & ex.Message(), ex)

        End Try

    End Sub

#End Region

#End Region

End Class
