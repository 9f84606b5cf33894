Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

''' <summary>
''' Wrapper for the DbTransactionType table in dbms
''' </summary>
Public Class DbTransactionType
    Implements INotifyPropertyChanged
    ''' <summary> All properties raise this event when assigned new values </summary>
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' CommandTimeout is measured in seconds, so 30000 allows about 8 hours 20 minutes per command.
    ''' </summary>
    Public Const SQLTIMEOUT = 30000
    ''' <summary> The data associated with the columns </summary>
    Private m_lngTransactionTypeID As Long
    Private m_strTransactionTypeDescription As String
    Private m_strTransactionTypeNo As String
    Private m_gTransactionTypeGuid As Guid
    ''' <summary> Keep track of whether or not the record is new or dirty (needs an update) </summary>
    Private m_blnIsNew As Boolean
    Private m_blnIsDirty As Boolean
    ''' <summary> TransactionTypeID column is primary key number 1 </summary>
    Public Property TransactionTypeID() As Long
        Get
            Return m_lngTransactionTypeID
        End Get
        Set(value As Long)
            ' Changing the ID does not mark the record dirty. Save and Delete use the current ID
            ' in their WHERE clause, so assigning it changes which row is targeted rather than
            ' updating a stored key.
            If (Not Object.Equals(m_lngTransactionTypeID, value)) Then
                m_lngTransactionTypeID = value
                RaisePropertyChanged("TransactionTypeID")
            End If
        End Set
    End Property
    ''' <summary> TransactionTypeDescription column </summary>
    Public Property TransactionTypeDescription() As String
        Get
            Return m_strTransactionTypeDescription
        End Get
        Set(value As String)
            If (Not Object.Equals(m_strTransactionTypeDescription, value)) Then
                m_strTransactionTypeDescription = value
                ' Only a real change marks the record dirty. Assigning the same value again
                ' triggers neither a save nor a PropertyChanged event.
                m_blnIsDirty = True
                RaisePropertyChanged("TransactionTypeDescription")
            End If
        End Set
    End Property
    ''' <summary> TransactionTypeNo column </summary>
    Public Property TransactionTypeNo() As String
        Get
            Return m_strTransactionTypeNo
        End Get
        Set(value As String)
            If (Not Object.Equals(m_strTransactionTypeNo, value)) Then
                m_strTransactionTypeNo = value
                m_blnIsDirty = True
                RaisePropertyChanged("TransactionTypeNo")
            End If
        End Set
    End Property
    ''' <summary> TransactionTypeGuid column </summary>
    Public Property TransactionTypeGuid() As Guid
        Get
            Return m_gTransactionTypeGuid
        End Get
        Set(value As Guid)
            If (Not Object.Equals(m_gTransactionTypeGuid, value)) Then
                m_gTransactionTypeGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("TransactionTypeGuid")
            End If
        End Set
    End Property
#Region " New translator - replace SqlDataReader "
    ''' <summary> Column ordinals of the SELECT statement </summary>
    Protected NotInheritable Class Ordinals
        ''' <summary>
        ''' These ordinals must follow the column order of the SELECT in CreateSelect. Reordering
        ''' either one without the other reads the wrong columns.
        ''' </summary>
        Public Const TransactionTypeID = 0
        Public Const TransactionTypeDescription = 1
        Public Const TransactionTypeNo = 2
        Public Const TransactionTypeGuid = 3
        Private Sub New()
        End Sub
    End Class
    ''' <summary> For new objects </summary>
    Public Sub New()
        ' Only objects built here start as new. Objects read from the database start neither new
        ' nor dirty.
        m_blnIsNew = True
    End Sub
    ''' <summary> Mirror the translate function </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        ' A NULL column reaches this cast as DBNull, which these casts cannot convert, so reading
        ' such a row throws.
        m_lngTransactionTypeID = CType(drReader(Ordinals.TransactionTypeID), Long)
        m_strTransactionTypeDescription = CType(drReader(Ordinals.TransactionTypeDescription), String)
        m_strTransactionTypeNo = CType(drReader(Ordinals.TransactionTypeNo), String)
        m_gTransactionTypeGuid = CType(drReader(Ordinals.TransactionTypeGuid), Guid)
    End Sub
#End Region
#Region " RaisePropertyChanged "
    ''' <summary> Raise the PropertyChanged event for the named property </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub
#End Region
#Region " Set SqlCommand parameters "
    ''' <summary> Take care of adding the parameter values to the SQL command </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        ' Parameters are set by position, so this order must match the Parameters.Add calls in
        ' CreateInsert.
        scCommand.Parameters(0).Value = If(CObj(m_strTransactionTypeDescription), DBNull.Value)
        scCommand.Parameters(1).Value = If(CObj(m_strTransactionTypeNo), DBNull.Value)
        scCommand.Parameters(2).Value = m_gTransactionTypeGuid
    End Sub
    ''' <summary> Take care of adding the parameter values to the SQL command </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        ' Parameters are set by position, and CreateUpdate adds the ID first.
        scCommand.Parameters(0).Value = m_lngTransactionTypeID
        scCommand.Parameters(1).Value = If(CObj(m_strTransactionTypeDescription), DBNull.Value)
        scCommand.Parameters(2).Value = If(CObj(m_strTransactionTypeNo), DBNull.Value)
        scCommand.Parameters(3).Value = m_gTransactionTypeGuid
    End Sub
    ''' <summary> Take care of adding the parameter values to the delete SQL command </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngTransactionTypeID
    End Sub
    ''' <summary> Set DataRow values for merging </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        ' These positions must match the columns added in CreateBulkMergeTable. A DataRow stores a
        ' Nothing string as DBNull, so it reaches #Source as NULL.
        drRow(0) = m_lngTransactionTypeID
        drRow(1) = m_strTransactionTypeDescription
        drRow(2) = m_strTransactionTypeNo
        drRow(3) = m_gTransactionTypeGuid
    End Sub
    ''' <summary> Set DataRow values for deleting </summary>
    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(0) = m_lngTransactionTypeID
    End Sub
#End Region
#Region " Get an object by searching for its ID "
    ''' <summary> Load all records </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbTransactionType)
        ' No ORDER BY is given, so the order of the returned list is unspecified.
        Using scCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function
    ''' <summary> Search by the ID </summary>
    Public Shared Function LoadByID(lngTransactionTypeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbTransactionType
        ' Returns Nothing when no row has this ID.
        Using scCommand = CreateSelect({"[TransactionTypeID] = @TransactionTypeID"},
                                       {CreateParam("@TransactionTypeID", SqlDbType.BigInt, lngTransactionTypeID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function
#End Region
#Region " Save and delete this object in dbms "
    ''' <summary> Save inserts a new record or updates an existing record in the dbms </summary>
    Public Sub [Save](scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' New objects are inserted. Existing objects are updated only when dirty, using their
        ' current TransactionTypeID as the key.
        If (m_blnIsNew) Then
            Using scCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' ExecuteScalar reads the first column of the first row, which is the new identity
                ' value. Assigning it through the property raises PropertyChanged for bound
                ' screens. The flags are cleared only after the command has succeeded.
                TransactionTypeID = CType(scCommand.ExecuteScalar(), Long)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf (m_blnIsDirty) Then  ' don't save if the entity is not dirty
            Using scCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                scCommand.ExecuteNonQuery()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub
    ''' <summary> Delete removes this record from the dbms </summary>
    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' A new object has no row yet, so nothing is sent. The flags are left as they are after
        ' the delete.
        If (Not m_blnIsNew) Then
            Using scCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub
#End Region
#Region " Save and Delete without knowing the key value "
    ''' <summary> Save handles both inserts and updates in the dbms without needing to know the key </summary>
    Public Shared Function [Save](lstRecords As List(Of DbTransactionType),
                                  scConnection As SqlConnection,
                                  Optional stTransaction As SqlTransaction = Nothing) As DbTransactionType.Changes
        Dim objRecord As DbTransactionType
        Dim lstDirtyRecords As New LinkedList(Of DbTransactionType)
        For Each objRecord In lstRecords
            ' Unchanged records are not sent to the server. Record indexes returned by the merge
            ' refer to this filtered array, not to lstRecords.
            If (objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty) Then lstDirtyRecords.AddLast(objRecord)
        Next
        'NOTE: we are doing inserts and updates, but NOT deletes
        Return BulkMerge(lstDirtyRecords.ToArray, True, True, False, scConnection, stTransaction)
    End Function
    ''' <summary> Sync inserts, updates and deletes without needing to know the key </summary>
    Public Shared Function [Sync](lstRecords As List(Of DbTransactionType),
                                  scConnection As SqlConnection,
                                  Optional stTransaction As SqlTransaction = Nothing) As DbTransactionType.Changes
        ' Every row in eaTransactionTypes whose ID is absent from the list is deleted, because no
        ' partition fields are passed. An empty list therefore deletes every row in the table.
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function
    ''' <summary> Delete all records in the list using the member variables as the key </summary>
    Public Shared Function Delete(lstRecords As List(Of DbTransactionType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        ' Matching is by TransactionTypeID only. Records never saved carry ID 0 and match only a
        ' row whose ID is 0.
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function
#End Region
#Region " Private methods that implement the functionality "
    ''' <summary> Declare and populate the temp table that we'll merge to the real table </summary>
    Private Shared Function BulkMerge(atRecords As DbTransactionType(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean,
                                      scConnection As SqlConnection, stTransaction As SqlTransaction) As DbTransactionType.Changes
        ' The table is created before the Try so that a failed create is not followed by a drop.
        ' The merge and delete batches share the name #Source, so only one batch can run at a time
        ' on a given connection.
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Dim tChanges As DbTransactionType.Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            ' Partition fields are Nothing here, so with blnDelete set, the delete clause covers
            ' the whole target table.
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                tChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            ' The drop runs in Finally so that the next batch on this connection can create
            ' #Source again.
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        ' This is reached only when the merge succeeded. After an exception the flags stay set,
        ' and a retry resends the same records. Every record passed is marked clean, including
        ' matched rows whose values were unchanged.
        For Each dtPrice In atRecords
            dtPrice.m_blnIsNew = False
            dtPrice.m_blnIsDirty = False
        Next
        Return tChanges
    End Function
    ''' <summary> Declare and populate the temp table of records to delete from the real table </summary>
    Private Shared Function BulkDelete(atRecords As DbTransactionType(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        ' The temp table lives on this connection's session, so the bulk copy and the DELETE must
        ' use the same connection and transaction.
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Dim objRecord As DbTransactionType
            Dim drRow As DataRow
            Using dtTable = CreateBulkDeleteTable()
                For Each objRecord In atRecords
                    drRow = dtTable.NewRow
                    objRecord.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next
                Using sbcTable As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbcTable.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In dtTable.Columns
                        sbcTable.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next
                    sbcTable.WriteToServer(dtTable)
                End Using
            End Using
            Using scMerge As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' Returns the number of target rows removed. An ID listed twice removes one row,
                ' and IDs with no row add nothing. For example, IDs {5, 5, 9} where only 5 exists
                ' returns 1.
                Return scMerge.ExecuteNonQuery()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function
    ''' <summary> Run a merge query, return the number of records changed </summary>
    Private Shared Function ProcessMerge(atRecords As DbTransactionType(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As DbTransactionType.Changes
        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer
        Using srReader = scMerge.ExecuteReader
            Try
                Do While srReader.Read
                    ' Column 2 is __RecordIndex__, the position in atRecords, which identity
                    ' assigns from 0 in upload order. Deleted rows have no source row, so their
                    ' index is NULL and they are skipped. Inserted rows get their new identity
                    ' here. Setting the ID raises PropertyChanged but does not mark the record
                    ' dirty.
                    If (Not srReader.IsDBNull(2)) Then atRecords(CType(srReader(2), Integer)).TransactionTypeID = CType(srReader(0), Long)
                    ' $action yields INSERT, UPDATE or DELETE in upper case, hence ToLowerInvariant.
                    Select Case CType(srReader(1), String).ToLowerInvariant
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                Loop
            Finally
                srReader.Close()
            End Try
        End Using
        Return New DbTransactionType.Changes(intInserted, intUpdated, intDeleted)
    End Function
    ''' <summary> Populate the temp table with the records from the list </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbTransactionType(), scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim objRecord As DbTransactionType
        Dim drRow As DataRow
        Using dtTable = CreateBulkMergeTable()
            For Each objRecord In atRecords
                drRow = dtTable.NewRow
                objRecord.SetRowMerge(drRow)
                dtTable.Rows.Add(drRow)
            Next
            Using sbcTable As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbcTable.DestinationTableName = "#Source"
                For Each dcColumn As DataColumn In dtTable.Columns
                    sbcTable.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next
                sbcTable.WriteToServer(dtTable)
            End Using
        End Using
    End Sub
    ''' <summary> Create a temporary table that we will base our MERGE on </summary>
    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' [__RecordIndex__] is not mapped by the bulk copy, so identity fills it with 0, 1, 2… in
        ' row order. For example, the third record uploaded gets index 2, which is atRecords(2).
        ' NVARCHAR(MAX) accepts text of any length.
        Dim strSqlCreate As String =
                "CREATE TABLE [#Source] (" +
                "[TransactionTypeID] BIGINT, " +
                "[TransactionTypeDescription] NVARCHAR(MAX), " +
                "[TransactionTypeNo] NVARCHAR(MAX), " +
                "[TransactionTypeGuid] UNIQUEIDENTIFIER, " +
                "[__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scCreate As New SqlCommand(strSqlCreate, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary> Create a temporary table so we can delete a batch of records </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSqlCreate As String = "CREATE TABLE [#Source] ([TransactionTypeID] BIGINT)"
        Using scCreate As New SqlCommand(strSqlCreate, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary> Drop the temporary table </summary>
    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSqlDrop As String = "DROP TABLE [#Source]"
        Using scDrop As New SqlCommand(strSqlDrop, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using
    End Sub

#End Region
#Region " Create a temp table object for merging "
    ''' <summary> Create a DataTable object to populate and merge to the real table </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        ' The DataTable name plays no part in the upload, since the bulk copy targets #Source.
        ' Columns are mapped by name, so this table must not include __RecordIndex__.
        Dim dtTable As New DataTable("eaTransactionTypes")
        ' Must relate to the columns on the temp table
        With dtTable.Columns
            .Add("TransactionTypeID", GetType(Long))
            .Add("TransactionTypeDescription", GetType(String))
            .Add("TransactionTypeNo", GetType(String))
            .Add("TransactionTypeGuid", GetType(Guid))
        End With
        Return dtTable
    End Function
    ''' <summary> Create a DataTable object to populate and delete all dirty records </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtTable As New DataTable("eaTransactionTypes")
        ' Must relate to the columns on the temp table
        With dtTable.Columns
            .Add("TransactionTypeID", GetType(Long))
        End With
        Return dtTable
    End Function
#End Region
#Region " Load by SqlCommand "
    ''' <summary> Run the command that was passed, extracting a single object </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbTransactionType
        Dim objRecord As DbTransactionType = Nothing
        Using srReader = scCommand.ExecuteReader()
            Try
                ' Only the first row is read. The result is Nothing when the command returns no
                ' rows.
                If srReader.Read() Then objRecord = New DbTransactionType(srReader)
            Finally
                srReader.Close()
            End Try
        End Using
        Return objRecord
    End Function
    ''' <summary> Run the command that was passed, extracting a list of objects </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbTransactionType)
        Dim lstRecords As New List(Of DbTransactionType)
        Using srReader = scCommand.ExecuteReader()
            Try
                Do While srReader.Read()
                    lstRecords.Add(New DbTransactionType(srReader))
                Loop
            Finally
                srReader.Close()
            End Try
        End Using
        Return lstRecords
    End Function
#End Region
#Region " Create SqlCommand "
    ''' <summary> Create a generic command and add parameters to it </summary>
    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        ' Values must always be passed through parameters like this one. The WHERE fragments in
        ' CreateSelect are inserted into the SQL text as written.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function
    ''' <summary> Append WHERE and ORDER BY clauses to the SELECT </summary>
    Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(),
                                           astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String = "SELECT [TransactionTypeID], [TransactionTypeDescription], [TransactionTypeNo], [TransactionTypeGuid]" & vbNewLine &
                               "FROM [eaTransactionTypes]"
        ' Each fragment is wrapped in brackets and joined with AND. For example, {"a = 1", "b =
        ' 2"} becomes WHERE (a = 1) AND (b = 2).
        If (astrWhere IsNot Nothing) AndAlso (astrWhere.Length > 0) Then strSql += vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) + ")"
        ' If the user specifically orders the data, use this instead.
        If (astrSort IsNot Nothing) AndAlso (astrSort.Length > 0) Then strSql += vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
        ' Without astrSort the result has no guaranteed order.
        Dim scSelect = New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
        If (aspParams IsNot Nothing) AndAlso (aspParams.Length > 0) Then scSelect.Parameters.AddRange(aspParams)
        Return scSelect
    End Function
    ''' <summary> Create an INSERT INTO statement that returns the new ID </summary>
    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        ' Sending OUTPUT through a table variable keeps the INSERT valid even when the table has
        ' enabled triggers, which a bare OUTPUT clause would not be.
        Dim strSql = "DECLARE @Output TABLE([TransactionTypeID] BIGINT);" & vbNewLine &
                     "INSERT INTO [eaTransactionTypes] ([TransactionTypeDescription], [TransactionTypeNo], [TransactionTypeGuid])" & vbNewLine &
                     "OUTPUT INSERTED.[TransactionTypeID] INTO @Output" & vbNewLine &
                     "VALUES (@TransactionTypeDescription, @TransactionTypeNo, @TransactionTypeGuid);" & vbNewLine &
                     "SELECT * FROM @Output"
        Dim scCommand As New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
        scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function
    ''' <summary> Update this record </summary>
    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql = "UPDATE [eaTransactionTypes]" & vbNewLine &
                     "SET [TransactionTypeDescription] = @TransactionTypeDescription, [TransactionTypeNo] = @TransactionTypeNo, [TransactionTypeGuid] = @TransactionTypeGuid" & vbNewLine &
                     "WHERE ([TransactionTypeID] = @TransactionTypeID)"
        Dim scCommand As New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
        scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionTypeDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function
    ''' <summary> Delete this record </summary>
    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql = "DELETE FROM [eaTransactionTypes]" & vbNewLine &
                     "WHERE [TransactionTypeID] = @TransactionTypeID"
        Dim scCommand As New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
        scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt)
        Return scCommand
    End Function
    ''' <summary> Merge the data based on the keys, do the updates and inserts </summary>
    ''' <param name="astrPartitionFields"> Optional list of fields to partition by when deleting records not in the source table </param>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(),
                                            scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        ' If we don't match, insert the record, but only update if a column is different
        Dim strSql = "DECLARE @Output TABLE([TransactionTypeID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine &
                     "MERGE INTO [eaTransactionTypes] AS d" & vbNewLine &
                     "USING [#Source] AS s" & vbNewLine &
                     "ON (d.[TransactionTypeID] = s.[TransactionTypeID])" & vbNewLine
        If (astrPartitionFields IsNot Nothing) AndAlso (astrPartitionFields.Length > 0) Then
            strSql += "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbNewLine
        End If
        ' New records carry ID 0 unless assigned, so each one is inserted unless a target row has
        ' ID 0. Two source rows with the same ID that match one target row make SQL Server reject
        ' the whole MERGE.
        If (blnInsert) Then
            ' Do we need to insert the record?
            strSql += "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSql += "    THEN INSERT ([TransactionTypeDescription], [TransactionTypeNo], [TransactionTypeGuid])" & vbNewLine
            strSql += "    VALUES (s.[TransactionTypeDescription], s.[TransactionTypeNo], s.[TransactionTypeGuid])" & vbNewLine
        End If
        If (blnDelete) Then
            If (astrPartitionFields IsNot Nothing) AndAlso (astrPartitionFields.Length > 0) Then
                strSql += "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbNewLine
            Else
                strSql += "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSql += "    THEN DELETE" & vbNewLine
        End If
        ' Do we need to update the record?
        If (blnUpdate) Then
            ' The comparison is null-safe, so NULL on both sides counts as equal and an unchanged
            ' row is neither updated nor counted. COLLATE DATABASE_DEFAULT avoids a collation
            ' conflict between tempdb columns and the table. Under a case-insensitive default
            ' collation, a change of letter case alone is not detected.
            strSql += "WHEN MATCHED AND (" +
                "(NOT ((d.[TransactionTypeDescription] IS NOT NULL AND s.[TransactionTypeDescription] IS NOT NULL AND d.[TransactionTypeDescription] COLLATE DATABASE_DEFAULT = s.[TransactionTypeDescription] COLLATE DATABASE_DEFAULT) OR (d.[TransactionTypeDescription] IS NULL AND s.[TransactionTypeDescription] IS NULL))) OR " +
                "(NOT ((d.[TransactionTypeNo] IS NOT NULL AND s.[TransactionTypeNo] IS NOT NULL AND d.[TransactionTypeNo] COLLATE DATABASE_DEFAULT = s.[TransactionTypeNo] COLLATE DATABASE_DEFAULT) OR (d.[TransactionTypeNo] IS NULL AND s.[TransactionTypeNo] IS NULL))) OR " +
                "(NOT ((d.[TransactionTypeGuid] IS NOT NULL AND s.[TransactionTypeGuid] IS NOT NULL AND d.[TransactionTypeGuid] = s.[TransactionTypeGuid]) OR (d.[TransactionTypeGuid] IS NULL AND s.[TransactionTypeGuid] IS NULL)))" +
                ")" & vbNewLine
            strSql += "    THEN UPDATE SET d.[TransactionTypeDescription] = s.[TransactionTypeDescription], d.[TransactionTypeNo] = s.[TransactionTypeNo], d.[TransactionTypeGuid] = s.[TransactionTypeGuid]" & vbNewLine
        End If
        ' Pipe the affected record ID, merge action, and Source table's record index to the output
        strSql += "OUTPUT INSERTED.[TransactionTypeID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        ' One output row is written per affected row. Matched rows with no differences produce no
        ' output row, so Changes can total fewer than the records sent.
        strSql += "SELECT * FROM @Output"
        Return New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
    End Function
    ''' <summary> Delete all records in eaTransactionTypes that match the temp table </summary>
    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql = "DELETE d" & vbNewLine &
                     "FROM [eaTransactionTypes] d" & vbNewLine &
                     "INNER JOIN [#Source] s ON d.[TransactionTypeID] = s.[TransactionTypeID]"
        Return New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = DbTransactionType.SQLTIMEOUT}
    End Function
#End Region
#Region " Batch operation result "
    ''' <summary> Represents the result of a batch save or sync operation (total records changed and number by type) </summary>
    Public Structure Changes
        ''' <summary>
        ''' Total is the sum of the three counts. For example, 3 inserted, 2 updated and 1 deleted
        ''' gives a Total of 6.
        ''' </summary>
        Public Total As Integer, Inserted As Integer, Updated As Integer, Deleted As Integer
        Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
            Me.Total = intInserted + intUpdated + intDeleted
            Me.Inserted = intInserted
            Me.Updated = intUpdated
            Me.Deleted = intDeleted
        End Sub
    End Structure
#End Region
#Region " Async methods "
    ''' <summary> Load all records asynchronously </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbTransactionType))
        Using scCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function
    ''' <summary> Search by the ID asynchronously </summary>
    Public Shared Async Function LoadByIDAsync(lngTransactionTypeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbTransactionType)
        Using scCommand = CreateSelect({"[TransactionTypeID] = @TransactionTypeID"},
                                       {CreateParam("@TransactionTypeID", SqlDbType.BigInt, lngTransactionTypeID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function
    ''' <summary> Save inserts a new record or updates an existing record in the dbms asynchronously </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If (m_blnIsNew) Then
            Using scCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' Same as Save: the identity value is read from the first column, and the flags
                ' are cleared only after success.
                TransactionTypeID = CType(Await scCommand.ExecuteScalarAsync(), Long)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf (m_blnIsDirty) Then  ' don't save if the entity is not dirty
            Using scCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function
    ''' <summary> Delete removes this record from the dbms asynchronously </summary>
    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If (Not m_blnIsNew) Then
            Using scCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function
    ''' <summary> Save handles both inserts and updates in the dbms without needing to know the key </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbTransactionType),
                                           scConnection As SqlConnection,
                                           Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbTransactionType.Changes)
        Dim objRecord As DbTransactionType
        Dim lstDirtyRecords As New LinkedList(Of DbTransactionType)
        For Each objRecord In lstRecords
            If (objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty) Then lstDirtyRecords.AddLast(objRecord)
        Next
        'NOTE: we are doing inserts and updates, but NOT deletes
        Return Await BulkMergeAsync(lstDirtyRecords.ToArray, True, True, False, scConnection, stTransaction)
    End Function
    ''' <summary> Sync inserts, updates and deletes without needing to know the key </summary>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbTransactionType),
                                           scConnection As SqlConnection,
                                           Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbTransactionType.Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function
    ''' <summary> Delete all records in the list using the member variables as the key </summary>
    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbTransactionType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function
    ''' <summary> Declare and populate the temp table that we'll merge to the real table </summary>
    Private Shared Async Function BulkMergeAsync(atRecords As DbTransactionType(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean,
                                                 scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of DbTransactionType.Changes)
        Dim tChanges As DbTransactionType.Changes
        ' Same ordering as BulkMerge: create before the Try, and drop in Finally.
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                tChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        ' Reached only after a successful merge, so the flags survive an exception.
        For Each dtPrice In atRecords
            dtPrice.m_blnIsNew = False
            dtPrice.m_blnIsDirty = False
        Next
        Return tChanges
    End Function
    ''' <summary> Declare and populate the temp table of records to delete from the real table </summary>
    Private Shared Async Function BulkDeleteAsync(atRecords As DbTransactionType(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        Dim drRow As DataRow
        Dim intDeleted As Integer
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using dtTable = CreateBulkDeleteTable()
                For Each objRecord In atRecords
                    drRow = dtTable.NewRow
                    objRecord.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next
                Using sbcTable As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbcTable.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In dtTable.Columns
                        sbcTable.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next
                    sbcTable.WriteToServer(dtTable)
                End Using
            End Using
            Using scMerge As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intDeleted = Await scMerge.ExecuteNonQueryAsync()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        Return intDeleted
    End Function
    ''' <summary> Run a merge query, return the number of records changed </summary>
    Private Shared Async Function ProcessMergeAsync(atRecords As DbTransactionType(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of DbTransactionType.Changes)
        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer
        Using srReader = Await scMerge.ExecuteReaderAsync()
            Try
                Do While Await srReader.ReadAsync()
                    ' Same mapping as ProcessMerge: a NULL index marks a deleted row, and any
                    ' other index points into atRecords.
                    If (Not srReader.IsDBNull(2)) Then atRecords(CType(srReader(2), Integer)).TransactionTypeID = CType(srReader(0), Long)
                    Select Case CType(srReader(1), String).ToLowerInvariant
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                Loop
            Finally
                srReader.Close()
            End Try
        End Using
        Return New DbTransactionType.Changes(intInserted, intUpdated, intDeleted)
    End Function
    ''' <summary> Create a temporary table that we will base our MERGE on </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSqlCreate As String =
                "CREATE TABLE [#Source] (" +
                "[TransactionTypeID] BIGINT, " +
                "[TransactionTypeDescription] NVARCHAR(MAX), " +
                "[TransactionTypeNo] NVARCHAR(MAX), " +
                "[TransactionTypeGuid] UNIQUEIDENTIFIER, " +
                "[__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scCreate As New SqlCommand(strSqlCreate, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync()
        End Using
    End Function
    ''' <summary> Create a temporary table so we can delete a batch of records </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSqlCreate As String = "CREATE TABLE [#Source] ([TransactionTypeID] BIGINT)"
        Using scCreate As New SqlCommand(strSqlCreate, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync()
        End Using
    End Function
    ''' <summary> Drop the temporary table </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSqlDrop As String = "DROP TABLE [#Source]"
        Using scDrop As New SqlCommand(strSqlDrop, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync()
        End Using
    End Function
    ''' <summary> Run the command that was passed, extracting a single object </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbTransactionType)
        Dim objRecord As DbTransactionType = Nothing
        Using srReader = Await scCommand.ExecuteReaderAsync()
            Try
                ' Only the first row is read. The result is Nothing when the command returns no
                ' rows.
                If Await srReader.ReadAsync() Then objRecord = New DbTransactionType(srReader)
            Finally
                srReader.Close()
            End Try
        End Using
        Return objRecord
    End Function
    ''' <summary> Run the command that was passed, extracting a list of objects </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbTransactionType))
        Dim lstRecords As New List(Of DbTransactionType)
        Using srReader = Await scCommand.ExecuteReaderAsync()
            Try
                Do While Await srReader.ReadAsync()
                    lstRecords.Add(New DbTransactionType(srReader))
                Loop
            Finally
                srReader.Close()
            End Try
        End Using
        Return lstRecords
    End Function
#End Region
End Class
