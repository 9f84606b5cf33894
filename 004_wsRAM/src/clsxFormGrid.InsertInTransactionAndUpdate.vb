' Writes rows of the xFormGrid table through parameterized INSERT and UPDATE statements. Each
' method builds one SqlCommand, binds all ten columns (or a caller-chosen subset) and runs
' ExecuteNonQuery once. The INSERT methods never open or close a connection: they run on the
' caller's SqlConnection, which must already be open, and all but one of them enlist in the
' caller's SqlTransaction, so commit and rollback stay with the caller. The UPDATE methods instead
' open their own connection from ApplicationVariables.gConnectionString, so they run outside any
' transaction the caller holds. Every method lets ThreadAbortException pass unchanged and wraps
' any other failure in an ApplicationException that keeps the original as its inner exception.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxFormGrid

#Region "INSERT"

    ''' <summary>
    ''' Inserts a record into the xFormGrid table.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="drRow">A DataRow object to be used for insertion.</param>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, _
                                       ByVal drRow As DataRow)

        ' Holds the INSERT text; all ten listed columns, FormGridID included, take their values
        ' from parameters, so the key comes from the row and is not generated here.
        Dim strStoredProc As String

        ' No transaction is attached to the command, so the connection must not have a pending
        ' SqlTransaction, because SqlClient refuses to execute a command on such a connection
        ' unless the command's Transaction is set. The connection must also already be open, since
        ' nothing here opens it.
        Try
            ' Initialize the query
            strStoredProc = "INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"

            ' Dimension the SqlCommand
            Using sqlCmd As New SqlCommand(strStoredProc, scConnection)

                ' NOTE: Primary key cannot be null!

                ' Add parameters for insertion
                sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
                ' DataRow values are passed through unchanged: a null column arrives as
                ' DBNull.Value and becomes SQL NULL. A row lacking any of these named columns
                ' throws before the command runs, and the outer Catch wraps that error.
                sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                ' Execute the query
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Re-raised unchanged so the general handler below does not turn a thread abort into
            ' an ApplicationException; the order of the Catch blocks matters because the first
            ' matching one wins.
            Throw
        Catch ex As Exception
            ' Any other failure, from a missing DataRow column to an error reported by SQL Server,
            ' becomes an ApplicationException whose message prefixes the original text and whose
            ' InnerException keeps the original type and stack.
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the xFormGrid table and returns the new record's primary key values.
    ''' </summary>
    ''' <param name="strFormName">A string representing the value of the FormName field.</param>
    ''' <param name="strFormGridColumName">A string representing the value of the FormGridColumName field.</param>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, _
        ByVal blnFormGridColumVisible As System.Nullable(Of Boolean), ByVal blnFormGridColumSort As System.Nullable(Of Boolean), _
        ByVal intFormGridColumOrder As System.Nullable(Of Integer), ByVal blnFormGridIsActive As System.Nullable(Of Boolean), _
        ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As System.Nullable(Of Integer)) As Guid

        Dim strStoredProc As String
        ' Created in code rather than by the database, so the caller gets the key back without a
        ' second query; it is returned only if ExecuteNonQuery succeeds.
        Dim guidFormGridID As Guid

        Try
            ' Initialize the query
            strStoredProc = "INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"

            ' A new key for each call, generated before the command exists. Because the insert
            ' runs inside stTransaction, the returned key names a row that persists only once the
            ' caller commits; after a rollback it refers to nothing.
            guidFormGridID = Guid.NewGuid

            ' Dimension the SqlCommand
            Using sqlCmd As New SqlCommand(strStoredProc, scConnection, stTransaction)

                ' NOTE: Primary key cannot be null!

                ' Add parameters for insertion
                sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
                ' Each string argument maps Nothing to DBNull.Value, because SqlClient treats a
                ' parameter whose Value is Nothing as not supplied and the statement then fails. A
                ' non-Nothing string is stored exactly as given.
                If strFormName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                End If
                If strFormGridName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                End If
                If strFormGridColumName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                End If
                ' Nullable arguments use HasValue the same way: no value stores NULL, so
                ' intFormGridColumOrder = Nothing stores NULL while 0 stores 0.
                If Not blnFormGridColumVisible.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    ' Assigning the Nullable to the Object-typed Value boxes its underlying
                    ' Boolean, so the parameter receives True or False, never a Nullable wrapper.
                    sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                End If
                If Not blnFormGridColumSort.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                End If
                If Not intFormGridColumOrder.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                End If
                If Not blnFormGridIsActive.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                End If
                If strFormGridMachineName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                End If
                If Not intFormGridColumWidth.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                End If

                ' Execute the query
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " + ex.Message, ex)
        End Try

        ' Reached only when nothing escaped the Try, so a returned Guid always corresponds to an
        ' INSERT that executed within the caller's transaction.
        Return guidFormGridID

    End Function

    ''' <summary>
    ''' Inserts a record into the xFormGrid table.
    ''' </summary>
    ''' <param name="guidFormGridID">A System.Guid object representing the primary key for the record to be inserted.</param>
    ''' <param name="strFormName">A string representing the value of the FormName field.</param>
    ''' <param name="strFormGridColumName">A string representing the value of the FormGridColumName field.</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        ByVal guidFormGridID As Guid, _
        ByVal strFormName As String, ByVal strFormGridName As String, ByVal strFormGridColumName As String, _
        ByVal blnFormGridColumVisible As System.Nullable(Of Boolean), ByVal blnFormGridColumSort As System.Nullable(Of Boolean), _
        ByVal intFormGridColumOrder As System.Nullable(Of Integer), ByVal blnFormGridIsActive As System.Nullable(Of Boolean), _
        ByVal strFormGridMachineName As String, ByVal intFormGridColumWidth As System.Nullable(Of Integer))

        ' Uses the same statement and the same Nothing-to-NULL mapping as the Guid-returning
        ' Insert; only the source of FormGridID differs, so both overloads must be changed
        ' together whenever a column is added or renamed.
        Dim strStoredProc As String

        Try
            ' Initialize the query
            strStoredProc = "INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"

            ' Dimension the SqlCommand
            Using sqlCmd As New SqlCommand(strStoredProc, scConnection, stTransaction)

                ' NOTE: Primary key cannot be null!

                ' Add parameters for insertion
                sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
                If strFormName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                End If
                If strFormGridName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                End If
                If strFormGridColumName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                End If
                If Not blnFormGridColumVisible.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                End If
                If Not blnFormGridColumSort.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                End If
                If Not intFormGridColumOrder.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                End If
                If Not blnFormGridIsActive.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                End If
                If strFormGridMachineName Is Nothing Then
                    sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                End If
                If Not intFormGridColumWidth.HasValue Then
                    sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                End If

                ' Execute the query
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts the row's values under a freshly generated key, ignoring whatever FormGridID the row
    ''' holds, then writes that key back so the DataRow and the database agree. The row must contain
    ''' every named column, and its FormGridID column must be writable.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)

        Dim strStoredProc As String
        Dim guidFormGridID As Guid

        Try
            ' Initialize the query
            strStoredProc = "INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"

            ' Copied into drRow only after ExecuteNonQuery returns, so a failed insert leaves the
            ' row's old key untouched. If the write-back itself throws, the record is already
            ' inserted inside the transaction even though the caller receives an
            ' ApplicationException.
            guidFormGridID = Guid.NewGuid

            ' Dimension the SqlCommand
            Using sqlCmd As New SqlCommand(strStoredProc, scConnection, stTransaction)

                ' NOTE: Primary key cannot be null!

                ' Add parameters for insertion
                sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
                ' Apart from the key, values come straight from the row, with DBNull becoming
                ' NULL. A missing column throws before execution, so nothing is inserted and the
                ' row keeps its key.
                sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                ' Execute the query
                sqlCmd.ExecuteNonQuery()

                ' Update the DataRow with the new primary key value
                drRow("FormGridID") = guidFormGridID

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.InsertAutoKeys: Error inserting record to table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-enlisted counterpart of the first InsertManualKeys: the key and all other values
    ''' come from the row, and the row is not modified afterwards.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)

        Dim strStoredProc As String

        Try
            ' Initialize the query
            strStoredProc = "INSERT INTO [xFormGrid] ([FormGridID], [FormName], [FormGridName], [FormGridColumName], [FormGridColumVisible], [FormGridColumSort], [FormGridColumOrder], [FormGridIsActive], [FormGridMachineName], [FormGridColumWidth]) VALUES (@FormGridID, @FormName, @FormGridName, @FormGridColumName, @FormGridColumVisible, @FormGridColumSort, @FormGridColumOrder, @FormGridIsActive, @FormGridMachineName, @FormGridColumWidth)"

            ' Dimension the SqlCommand
            Using sqlCmd As New SqlCommand(strStoredProc, scConnection, stTransaction)

                ' NOTE: Primary key cannot be null!

                ' Add parameters for insertion
                sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
                ' The key is read from the row rather than generated, so the row must already hold
                ' the Guid to be stored; a DBNull key is sent to the database as NULL.
                sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                ' Execute the query
                sqlCmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Insert: Error inserting record to table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "UPDATE"

    ''' <summary>
    ''' Updates a record in the xFormGrid table.
    ''' </summary>
    ''' <param name="guidFormGridID">A System.Guid object representing the primary key for the record to be updated.</param>
    ''' <param name="strFormName">A string representing the value of the FormName field.</param>
    ''' <param name="strFormGridColumName">A string representing the value of the FormGridColumName field.</param>
    Friend Shared Overloads Sub Update(
            ByVal guidFormGridID As Guid, ByVal strFormName As String, ByVal strFormGridName As String, _
            ByVal strFormGridColumName As String, ByVal blnFormGridColumVisible As System.Nullable(Of Boolean), _
            ByVal blnFormGridColumSort As System.Nullable(Of Boolean), ByVal intFormGridColumOrder As System.Nullable(Of Integer), _
            ByVal blnFormGridIsActive As System.Nullable(Of Boolean), ByVal strFormGridMachineName As String, _
            ByVal intFormGridColumWidth As System.Nullable(Of Integer))

        Dim strStoredProc As String

        ' Overwrites all nine non-key columns of the record whose FormGridID matches. A Nothing
        ' argument sets that column to NULL rather than leaving it unchanged, so callers must pass
        ' every current value they want to keep.
        Try
            ' Initialize the query
            strStoredProc = "UPDATE [xFormGrid] SET [FormName] = @FormName, [FormGridName] = @FormGridName, [FormGridColumName] = @FormGridColumName, [FormGridColumVisible] = @FormGridColumVisible, [FormGridColumSort] = @FormGridColumSort, [FormGridColumOrder] = @FormGridColumOrder, [FormGridIsActive] = @FormGridIsActive, [FormGridMachineName] = @FormGridMachineName, [FormGridColumWidth] = @FormGridColumWidth WHERE [FormGridID] = @FormGridID"

            ' Dimension the SqlConnection
            Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Open the connection
                sqlConn.Open()

                ' Dimension the SqlCommand
                Using sqlCmd As New SqlCommand(strStoredProc, sqlConn)

                    ' Add parameters for update
                    sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
                    ' The command runs on its own freshly opened connection with no transaction,
                    ' so this update takes effect independently and is not rolled back with any
                    ' transaction the caller holds elsewhere. The explicit Close below is repeated
                    ' by the Using block's Dispose.
                    If strFormName Is Nothing Then
                        sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = strFormName
                    End If
                    If strFormGridName Is Nothing Then
                        sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = strFormGridName
                    End If
                    If strFormGridColumName Is Nothing Then
                        sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = strFormGridColumName
                    End If
                    If Not blnFormGridColumVisible.HasValue Then
                        sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = blnFormGridColumVisible
                    End If
                    If Not blnFormGridColumSort.HasValue Then
                        sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = blnFormGridColumSort
                    End If
                    If Not intFormGridColumOrder.HasValue Then
                        sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = intFormGridColumOrder
                    End If
                    If Not blnFormGridIsActive.HasValue Then
                        sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = blnFormGridIsActive
                    End If
                    If strFormGridMachineName Is Nothing Then
                        sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = strFormGridMachineName
                    End If
                    If Not intFormGridColumWidth.HasValue Then
                        sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = intFormGridColumWidth
                    End If

                    ' Execute the query
                    sqlCmd.ExecuteNonQuery()

                End Using

                ' Close the connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Update: Error updating record in table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the same full-row UPDATE, taking the key and all values from the DataRow's default
    ''' version. A column holding DBNull is set to NULL, and a row in the Deleted state cannot be
    ''' read this way, so it throws and the error is wrapped below.
    ''' </summary>
    Friend Shared Overloads Sub Update(ByVal drRow As DataRow)

        Dim strStoredProc As String

        ' If the row's key matches no record, the update affects zero rows; because the return
        ' value of ExecuteNonQuery is discarded, the call then finishes without any error.
        Try
            ' Initialize the query
            strStoredProc = "UPDATE [xFormGrid] SET [FormName] = @FormName, [FormGridName] = @FormGridName, [FormGridColumName] = @FormGridColumName, [FormGridColumVisible] = @FormGridColumVisible, [FormGridColumSort] = @FormGridColumSort, [FormGridColumOrder] = @FormGridColumOrder, [FormGridIsActive] = @FormGridIsActive, [FormGridMachineName] = @FormGridMachineName, [FormGridColumWidth] = @FormGridColumWidth WHERE [FormGridID] = @FormGridID"

            ' Dimension the SqlConnection
            Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Open the connection
                sqlConn.Open()

                ' Dimension the SqlCommand
                Using sqlCmd As New SqlCommand(strStoredProc, sqlConn)

                    ' Add parameters for update
                    sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = drRow("FormGridID")
                    ' FormGridID also comes from the row, so editing the row's key column
                    ' redirects the WHERE clause to a different record instead of changing the
                    ' stored key.
                    sqlCmd.Parameters.Add("@FormName", SqlDbType.NVarChar).Value = drRow("FormName")
                    sqlCmd.Parameters.Add("@FormGridName", SqlDbType.NVarChar).Value = drRow("FormGridName")
                    sqlCmd.Parameters.Add("@FormGridColumName", SqlDbType.NVarChar).Value = drRow("FormGridColumName")
                    sqlCmd.Parameters.Add("@FormGridColumVisible", SqlDbType.Bit).Value = drRow("FormGridColumVisible")
                    sqlCmd.Parameters.Add("@FormGridColumSort", SqlDbType.Bit).Value = drRow("FormGridColumSort")
                    sqlCmd.Parameters.Add("@FormGridColumOrder", SqlDbType.Int).Value = drRow("FormGridColumOrder")
                    sqlCmd.Parameters.Add("@FormGridIsActive", SqlDbType.Bit).Value = drRow("FormGridIsActive")
                    sqlCmd.Parameters.Add("@FormGridMachineName", SqlDbType.NVarChar).Value = drRow("FormGridMachineName")
                    sqlCmd.Parameters.Add("@FormGridColumWidth", SqlDbType.Int).Value = drRow("FormGridColumWidth")

                    ' Execute the query
                    sqlCmd.ExecuteNonQuery()

                End Using

                ' Close the connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Update: Error updating record in table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by the supplied parameters, each parameter name serving as
    ''' the column name once its leading '@' is removed, and leaves every other column as it is.
    ''' </summary>
    Friend Shared Overloads Sub Update(ByVal guidFormGridID As Guid, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Dim strStoredProc As String
        ' Collects one "column = parameter" fragment per parameter, in argument order. With
        ' @FormGridIsActive and @FormGridColumOrder the statement becomes UPDATE [xFormGrid] SET
        ' [FormGridIsActive] = @FormGridIsActive, [FormGridColumOrder] = @FormGridColumOrder WHERE
        ' [FormGridID] = @FormGridID; with no parameters the SET list is empty and SQL Server
        ' rejects the statement.
        Dim lstParamAssignments As New List(Of String)

        Try
            ' Build and validate the statement's column assignments
            For Each asp As System.Data.SqlClient.SqlParameter In aspParams
                ' This exception is thrown inside the Try, so it reaches the caller wrapped in the
                ' ApplicationException below, with this message as the inner one.
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " + asp.ParameterName)
                End If
                ' TrimStart removes every leading '@', so "@FormGridColumWidth" yields
                ' "[FormGridColumWidth] = @FormGridColumWidth". The name is placed into the SQL as
                ' an identifier, so it must match a real column exactly, and passing "@FormGridID"
                ' itself would collide with the key parameter added below.
                lstParamAssignments.Add("[" & asp.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & asp.ParameterName)
            Next

            ' Initialize the query
            strStoredProc = ("UPDATE [xFormGrid] SET " & String.Join(", ", lstParamAssignments.ToArray) & " WHERE [FormGridID] = @FormGridID")

            ' Dimension the SqlConnection
            Using sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Open the connection
                sqlConn.Open()

                ' Dimension the SqlCommand
                Using sqlCmd As New SqlCommand(strStoredProc, sqlConn)

                    ' Add parameters for update
                    sqlCmd.Parameters.Add("@FormGridID", SqlDbType.UniqueIdentifier).Value = guidFormGridID
                    ' The caller's SqlParameter objects are added as they are, with type, size and
                    ' value included. A SqlParameter may belong to only one parameter collection,
                    ' so the same instances cannot be passed to another command after this call.
                    sqlCmd.Parameters.AddRange(aspParams)

                    ' Execute the query
                    sqlCmd.ExecuteNonQuery()

                End Using

                ' Close the connection
                sqlConn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsxFormGrid.Update: Error updating record in table ""xFormGrid"": " + ex.Message, ex)
        End Try

    End Sub

#End Region

End Class
