' Provides awaitable versions of the record's loading, single-row save and delete, and the bulk
' save, sync and delete operations. They use the same SQL builders, parameter setters and
' in-memory flags as the synchronous part of the class. Single-row calls choose INSERT or UPDATE
' from m_blnIsNew and m_blnIsDirty. Bulk calls stage rows in the session temp table [#Source], run
' one MERGE or joined DELETE against it, and drop the table in a Finally block. Connection and
' transaction go unchanged to every command, so the temp table and the main statement run in the
' same session.
Option Explicit On
Option Infer On
Option Strict On

Imports System.Data.SqlClient

Partial Public Class DbCheckOut

    ''' <summary>
    ''' Builds a SELECT with no WHERE or ORDER BY, so it returns every row of eaMobileCheckOut in
    ''' whatever order the server chooses. An empty table gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbCheckOut))
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Filters on the primary key through a BigInt parameter. It yields Nothing when no row
    ''' matches, because LoadFromCommandAsync only constructs a record after a successful read.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngMobileCheckOutID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbCheckOut)
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckOutID] = @MobileCheckOutID"}, {CreateParam("@MobileCheckOutID", SqlDbType.BigInt, lngMobileCheckOutID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Does nothing when the record is neither new nor dirty. An object loaded from the database
    ''' starts with both flags False, so an untouched loaded record sends no SQL.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scInsert)

                ' The insert batch ends with SELECT * FROM @Output, so the reader's first row
                ' holds the generated key in column 0 and the new rowversion bytes in column 1.
                Using drReader As SqlDataReader = Await scInsert.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            ' This goes through the property setter, which raises PropertyChanged
                            ' for the new key but does not mark the record dirty.
                            Me.MobileCheckOutID = CType(drReader(0), Long)
                            Me.MobileCheckOutRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                ' Both flags are cleared after the reader is disposed, so a later SaveAsync on
                ' this object takes the UPDATE branch. Clearing them here also undoes the dirty
                ' mark set by the rowversion setter just above.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            ' The UPDATE's WHERE uses MobileCheckOutID, which must already hold the key from a
            ' load or an earlier insert.
            Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scUpdate)
                ' ExecuteScalarAsync returns the first column of the first row of @Output, which
                ' is the rowversion the server gave the updated row.
                Me.MobileCheckOutRowVersion = GetRowVersion(CType(Await scUpdate.ExecuteScalarAsync, Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    ''' <summary>
    ''' A record that was never saved has no database row, so the DELETE is skipped. The flags stay
    ''' as they were, and the object may still be saved again afterwards.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scDelete)

                Await scDelete.ExecuteNonQueryAsync
            End Using
        End If
    End Function

    ''' <summary>
    ''' Only records flagged new or dirty are sent. With 10 records of which 3 were edited and 1
    ''' created, 4 rows are uploaded and the MERGE may report at most 1 insert and 3 updates.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim RecordX As DbCheckOut

        Dim lstToSave As New LinkedList(Of DbCheckOut)
        For Each RecordX In lstRecords
            If RecordX.m_blnIsNew OrElse RecordX.m_blnIsDirty Then lstToSave.AddLast(RecordX)
        Next

        ' The flags request insert and update but no delete, so target rows absent from the upload
        ' are left alone.
        Return Await BulkMergeAsync(lstToSave.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Sends every record with delete enabled. With no partition fields, the MERGE deletes any
    ''' eaMobileCheckOut row whose key is not in lstRecords, so the list must hold the whole wanted
    ''' table contents.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the number of table rows removed. IDs with no matching row add nothing to that
    ''' count.
    ''' </summary>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' The order of steps is fixed: create [#Source], upload, merge, then drop. The drop sits in
    ''' Finally so a failed upload or merge does not leave the temp table behind to break the next
    ''' CREATE on the same connection.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbCheckOut, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim RecordX As DbCheckOut
        Dim chgResult As Changes

        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Try

            ' Rows are copied in array order, and the identity column __RecordIndex__ numbers them
            ' from 0. That lets ProcessMergeAsync map each output row back to atRecords by
            ' position.
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                chgResult = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using


        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        ' These lines run only when the merge succeeded. Every passed record, including ones the
        ' MERGE skipped as unchanged, is then treated as persisted.
        For Each RecordX In atRecords
            RecordX.m_blnIsNew = False
            RecordX.m_blnIsDirty = False
        Next

        Return chgResult

    End Function

    ''' <summary>
    ''' Same create, fill, run, drop sequence as the merge path. Here only the key column is staged,
    ''' and the DELETE joins the table to [#Source] on that key.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbCheckOut, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
        Dim RecordX As DbCheckOut
        Dim drRow As DataRow

        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try


            Using dtTable As DataTable = CreateBulkDeleteTable()

                For Each RecordX In atRecords
                    drRow = dtTable.NewRow()
                    RecordX.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next

                ' The bulk copy joins the caller's transaction, so the staged keys are visible to
                ' the DELETE that follows on the same connection.
                Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    Dim dcColumn As DataColumn

                    ' A name beginning with # refers to the session-local temp table created above
                    ' on this connection.
                    scBulkCopy.DestinationTableName = "#Source"

                    For Each dcColumn In dtTable.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtTable)

                End Using

            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                Return Await scDelete.ExecuteNonQueryAsync

            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

    End Function

    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbCheckOut, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim lngInserted As Integer
        Dim lngUpdated As Integer
        Dim lngDeleted As Integer


        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync
            Try
                Do While Await drReader.ReadAsync
                    ' A row deleted by WHEN NOT MATCHED BY SOURCE has no source row, so its
                    ' __RecordIndex__ is NULL and no in-memory record is touched.
                    If Not drReader.IsDBNull(3) Then
                        ' The index came from the identity column in upload order, so the value 2
                        ' refers to atRecords(2), the third record sent.
                        With atRecords(CType(drReader(3), Integer))
                            .MobileCheckOutID = CType(drReader(0), Long)
                            .MobileCheckOutRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End With
                    End If

                    ' MERGE's $action yields INSERT, UPDATE or DELETE. Lowercasing makes the
                    ' comparison independent of case, and any other text is not counted.
                    Select Case CType(drReader(2), String).ToLowerInvariant
                        Case "insert"
                            lngInserted += 1
                        Case "update"
                            lngUpdated += 1
                        Case "delete"
                            lngDeleted += 1
                    End Select
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        ' Changes sums the three counts into Total. For example, 2 inserts, 5 updates and 1 delete
        ' give a Total of 8.
        Return New Changes(lngInserted, lngUpdated, lngDeleted)
    End Function


    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        ' Columns mirror CreateBulkMergeTable by name. The extra IDENTITY(0, 1) column is not in
        ' the DataTable, so the server fills it with 0, 1, 2 and so on as rows arrive.
        strSQL = "CREATE TABLE [#Source] ([MobileCheckOutID] BIGINT, [ContactID] BIGINT, [MobileCheckOutAssetNo] NVARCHAR(MAX), [MobileCheckOutDueDate] DATETIME, [MobileCheckOutScannedDate] DATETIME, [MobileCheckOutGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Holds only keys, matching the single column of CreateBulkDeleteTable.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([MobileCheckOutID] BIGINT)"

        Using scCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Issues the DROP under the same transaction. It fails if [#Source] does not exist on this
    ''' connection.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scDrop As New SqlCommand(strSQL, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Reads at most one row, and any further rows are ignored. The result is Nothing when the
    ''' command returns no rows.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbCheckOut)
        Dim ObjectX As DbCheckOut = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                If Await drReader.ReadAsync() Then
                    ObjectX = New DbCheckOut(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return ObjectX
    End Function

    ''' <summary>
    ''' Builds one record per row through the reader constructor. That constructor reads columns by
    ''' position, so the command must return them in CreateSelect's order.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbCheckOut))
        Dim lstObjects As New List(Of DbCheckOut)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                Do While Await drReader.ReadAsync()
                    lstObjects.Add(New DbCheckOut(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstObjects
    End Function

End Class
