Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbAssetCategory
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' CommandTimeout is in seconds, so 30000 allows about 8 hours 20 minutes per command (30000 /
    ''' 3600 ≈ 8.33). It is applied to every SqlCommand in this class but not to SqlBulkCopy.
    ''' </summary>
    Public Const SQLTIMEOUT As Int32 = 30000

    Private m_lngAssetCategoryID As Int64
    Private m_strAssetCategoryDescription As String
    Private m_blnAssetCategoryIsActive As Boolean
    Private m_strAssetCategoryCode As String
    Private m_gAssetCategoryGuid As Guid


    Private m_blnIsNew As Boolean
    Private m_blnIsDirty As Boolean



    Public Property AssetCategoryID() As Int64
        Get
            Return m_lngAssetCategoryID
        End Get
        Set(ByVal value As Int64)
            ' This setter notifies but leaves the dirty flag alone. Assigning the key, as Save and
            ' ProcessMerge do, therefore does not mark the object for another update.
            If Not Object.Equals(m_lngAssetCategoryID, value) Then
                m_lngAssetCategoryID = value
                RaisePropertyChanged("AssetCategoryID")
            End If
        End Set
    End Property
    Public Property AssetCategoryDescription() As String
        Get
            Return m_strAssetCategoryDescription
        End Get
        Set(ByVal value As String)
            ' Object.Equals skips no-op assignments: the same value raises no event and leaves the
            ' dirty flag as it is. String comparison here is ordinal, so a case-only change does
            ' count.
            If Not Object.Equals(m_strAssetCategoryDescription, value) Then
                m_strAssetCategoryDescription = value

                m_blnIsDirty = True

                RaisePropertyChanged("AssetCategoryDescription")
            End If
        End Set
    End Property
    Public Property AssetCategoryIsActive() As Boolean
        Get
            Return m_blnAssetCategoryIsActive
        End Get
        Set(ByVal value As Boolean)
            If Not Object.Equals(m_blnAssetCategoryIsActive, value) Then
                m_blnAssetCategoryIsActive = value

                m_blnIsDirty = True

                RaisePropertyChanged("AssetCategoryIsActive")
            End If
        End Set
    End Property
    Public Property AssetCategoryCode() As String
        Get
            Return m_strAssetCategoryCode
        End Get
        Set(ByVal value As String)
            If Not Object.Equals(m_strAssetCategoryCode, value) Then
                m_strAssetCategoryCode = value

                m_blnIsDirty = True

                RaisePropertyChanged("AssetCategoryCode")
            End If
        End Set
    End Property
    Public Property AssetCategoryGuid() As Guid
        Get
            Return m_gAssetCategoryGuid
        End Get
        Set(ByVal value As Guid)
            If Not Object.Equals(m_gAssetCategoryGuid, value) Then
                m_gAssetCategoryGuid = value

                m_blnIsDirty = True

                RaisePropertyChanged("AssetCategoryGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gereric constructor to be used for creating a new DbAssetCategory instance in application code.
    ''' </summary>
    Public Sub New()


        ' Only this constructor marks the object new, so Save inserts it. Objects read from the
        ' database keep both flags False.
        m_blnIsNew = True
    End Sub
    ''' <summary>
    ''' Constructor to be used by SqlDataReader for creating a new DbAssetCategory instance from a database record.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        ' Columns are read by ordinal, so their order must match the SELECT list in CreateSelect
        ' and the Ordinals class. Only column 3 is checked for NULL; a NULL in any other column
        ' makes its cast throw.
        m_lngAssetCategoryID = CType(drReader.Item(0), Int64)
        m_strAssetCategoryDescription = CType(drReader.Item(1), String)
        m_blnAssetCategoryIsActive = CType(drReader.Item(2), Boolean)
        m_strAssetCategoryCode = CType(If(drReader.IsDBNull(3), Nothing, drReader.Item(3)), String)
        m_gAssetCategoryGuid = CType(drReader.Item(4), Guid)
    End Sub



    ''' <summary>
    ''' Event handler to communicate changes in property values.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Sends notification about a change in property value.
    ''' </summary>
    ''' <param name="strPropertyName">Name of the property being changed</param>
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        ' Handlers run synchronously before the setter returns. In the async methods, properties
        ' are set after an Await, so handlers may run on a thread other than the caller's.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Sets parameter values for an INSERT SqlCommand.
    ''' </summary>
    ''' <param name="scCommand">INSERT SqlCommand whose parameters need to be set</param>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_strAssetCategoryDescription
        scCommand.Parameters(1).Value = m_blnAssetCategoryIsActive
        ' A parameter whose Value is Nothing counts as not supplied, so a missing code must be
        ' sent as DBNull.Value to store NULL. Parameters are set by position, matching the Add
        ' order in CreateInsert.
        scCommand.Parameters(2).Value = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        scCommand.Parameters(3).Value = m_gAssetCategoryGuid
    End Sub

    ''' <summary>
    ''' Sets parameter values for an UPDATE SqlCommand.
    ''' </summary>
    ''' <param name="scCommand">UPDATE SqlCommand whose parameters need to be set</param>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        ' Positions follow CreateUpdate, where @AssetCategoryID is added first.
        scCommand.Parameters(0).Value = m_lngAssetCategoryID
        scCommand.Parameters(1).Value = m_strAssetCategoryDescription
        scCommand.Parameters(2).Value = m_blnAssetCategoryIsActive
        scCommand.Parameters(3).Value = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        scCommand.Parameters(4).Value = m_gAssetCategoryGuid
    End Sub

    ''' <summary>
    ''' Sets parameter values for a DELETE SqlCommand.
    ''' </summary>
    ''' <param name="scCommand">DELETE SqlCommand whose parameters need to be set</param>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngAssetCategoryID
    End Sub


    ''' <summary>
    ''' Sets the column values in a DataRow in a BulkMerge DataTable.
    ''' </summary>
    ''' <param name="drRow">A newly created DataRow in a BulkMerge DataTable</param>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        ' Positions follow the column order in CreateBulkMergeTable.
        drRow(0) = m_lngAssetCategoryID
        drRow(1) = m_strAssetCategoryDescription
        drRow(2) = m_blnAssetCategoryIsActive
        drRow(3) = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        drRow(4) = m_gAssetCategoryGuid
    End Sub

    ''' <summary>
    ''' Sets the column values in a DataRow in a BulkDelete DataTable.
    ''' </summary>
    ''' <param name="drRow">A newly created DataRow in a BulkDelete DataTable</param>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        drRow(0) = m_lngAssetCategoryID
    End Sub




    ''' <summary>
    ''' Loads and returns all the records in eaAssetCategory table as a List of DbAssetCategory objects.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A List of DbAssetCategory objects</returns>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbAssetCategory)
        ' An empty table gives an empty list, not Nothing.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads and returns records from the eaAssetCategory table that match a given primary key value as a DbAssetCategory object.
    ''' </summary>
    ''' <param name="lngAssetCategoryID">The primary key value to match</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The DbAssetCategory that matches the given primary key value</returns>
    Public Shared Function LoadByID(ByVal lngAssetCategoryID As Int64, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbAssetCategory
        ' Returns Nothing when no row has this ID.
        Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetCategoryID] = @AssetCategoryID"}, New SqlParameter() {CreateParam("@AssetCategoryID", SqlDbType.BigInt, lngAssetCategoryID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function


    ''' <summary>
    ''' Saves the values of this DbAssetCategory into an existing or new row of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        ' New objects are inserted. Existing ones are updated only when a tracked field changed,
        ' so a clean object costs no round trip. Changing only AssetCategoryID never sets the
        ' dirty flag, so that alone never triggers an UPDATE.
        If m_blnIsNew Then
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scInsert)

                ' Setting the ID through the property raises PropertyChanged for it. The flags are
                ' cleared only after the insert returned, so a failed insert leaves the object
                ' new.
                Me.AssetCategoryID = CLng(scInsert.ExecuteScalar())

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using
        Else
            If m_blnIsDirty Then
                Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scUpdate)
                    scUpdate.ExecuteNonQuery()

                    m_blnIsNew = False
                    m_blnIsDirty = False

                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row from the eaAssetCategory table that matches the value of this DbAssetCategory's primary key.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        ' An object never saved has no row, so deleting it does nothing. The flags are left
        ' unchanged after a delete.
        If Not m_blnIsNew Then
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scDelete)
                scDelete.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Saves the field values of New or Dirty objects in the given list to thematching rows in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to save</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Public Shared Function Save(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Dim llRecords As New LinkedList(Of DbAssetCategory)
        Dim sSaveStats As Changes

        ' Only new or dirty objects are staged; clean ones are neither sent nor counted. If none
        ' qualify, the temp table is still created and dropped and an all-zero Changes is
        ' returned.
        For Each dbRecord As DbAssetCategory In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                llRecords.AddLast(dbRecord) ' new records marked for insert Or modified records hopefully marked for update
            End If
        Next

        ' Insert and update are allowed but delete is not, so table rows missing from the list are
        ' kept.
        sSaveStats = BulkMerge(llRecords.ToArray(), True, True, False, scConnection, stTransaction)

        Return sSaveStats
    End Function
    ''' <summary>
    ''' Synchronizes the data in the given list with the rows in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to synchronize</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        ' Every object is sent, clean or not, and deletes are allowed. Any table row whose ID is
        ' not in the list is removed, so an empty list empties the table.
        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function
    ''' <summary>
    ''' Deletes all the rows from the eaAssetCategory table mathching the primary keys of the objects in the given list.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The number of rows deleted</returns>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
        ' Rows are matched by ID only and the objects are not flagged afterwards. An ID listed
        ' twice still deletes its row once.
        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ' Used for saving a batch of records
    ''' <summary>
    ''' Merges the given records with the records in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="atRecords">The array of DbAssetCategory objects to merge</param>
    ''' <param name="blnInsert">Flags if source records not in the destination can be inserted</param>
    ''' <param name="blnUpdate">Flags if source records in the destination can be updated</param>
    ''' <param name="blnDelete">Flags if destination records not in the source can be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Private Shared Function BulkMerge(ByVal atRecords As DbAssetCategory(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim sChanges As Changes
        ' The table is created outside the Try, so a failed CREATE never leads to a DROP of a
        ' table that does not exist. Once it exists, the Finally always drops it, because a
        ' leftover #Source would make the next CREATE on this connection fail.
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                sChanges = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Mark all merged objects as non-new and non-dirty 
        For Each dbRecord As DbAssetCategory In atRecords
            ' This is reached only when the merge succeeded. Every object passed in is marked
            ' saved, including ones whose row needed no update and so were not counted.
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return sChanges
    End Function

    ''' <summary>
    ''' Deletes the given records from the eaAssetCategory table.
    ''' </summary>
    ''' <param name="atRecords">The array of DbAssetCategory objects whose corresponding rows need to be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The number of rows deleted</returns>
    Private Shared Function BulkDelete(ByVal atRecords As DbAssetCategory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
        Dim drRow As DataRow
        Dim intDeleted As Int32
        ' The same create-outside, drop-in-Finally order as BulkMerge applies, for the same
        ' reason.
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Using dtRecords As DataTable = CreateBulkDeleteTable()
                For Each dbRecord As DbAssetCategory In atRecords
                    drRow = dtRecords.NewRow()
                    dbRecord.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)
                Next

                ' The transaction is passed on so the copy runs inside it; SqlBulkCopy requires
                ' this when the connection has an active transaction. Its own timeout is not set,
                ' so SQLTIMEOUT does not apply to the copy.
                Using sbcBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbcBulkCopy.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In dtRecords.Columns
                        sbcBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next
                    sbcBulkCopy.WriteToServer(dtRecords)
                End Using
            End Using

            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The count is the rows actually deleted; IDs with no matching row add nothing.
                ' For example, 5 IDs of which 2 exist return 2.
                intDeleted = scCommand.ExecuteNonQuery()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        Return intDeleted
    End Function

    ''' <summary>
    ''' Processes results from a Merge command 
    ''' </summary>
    ''' <param name="atRecords">An array of DbAssetCategory records used for merging</param>
    ''' <param name="scMerge">An SqlCommand created on the basis of the CreateBulkMerge command and prepared for execution.</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Private Shared Function ProcessMerge(ByVal atRecords As DbAssetCategory(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim intInserted As Int32 = 0, intUpdated As Int32 = 0, intDeleted As Int32 = 0
        Using sdrChanges As SqlDataReader = scMerge.ExecuteReader()
            Try
                Dim dbRecord As DbAssetCategory
                ' Each output row holds the ID, the action and the array index. Deleted rows have
                ' no source row, so their index is NULL and they are only counted. For inserts and
                ' updates the index points at the object, e.g. index 2 is atRecords(2), and it
                ' receives the ID the server reports.
                While sdrChanges.Read()
                    ' Read the updated identity values, table name 
                    ' and index/record number/position in the BulkMerge table
                    If Not sdrChanges.IsDBNull(2) Then
                        dbRecord = atRecords(CInt(sdrChanges(2)))
                        ' Writing through the property raises PropertyChanged only when the ID
                        ' really changes, i.e. for inserted objects; updated rows report the ID
                        ' the object already has.
                        dbRecord.AssetCategoryID = CLng(sdrChanges(0))
                    End If

                    ' $action yields INSERT, UPDATE or DELETE in upper case, hence the ToLowerInvariant
                    ' before matching. Any other value is ignored and not counted.
                    Select Case CStr(sdrChanges(1)).ToLowerInvariant()
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                End While
            Finally
                sdrChanges.Close()
            End Try
        End Using
        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Uploads the values from the given DbAssetCategory records into a newly created BulkMerge DataTable and 
    ''' copies them into the temporary #Source table.
    ''' </summary>
    ''' <param name="atRecords">The array of DbAssetCategory objects to merge</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbAssetCategory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim drRow As DataRow
        Using dtRecords As DataTable = CreateBulkMergeTable()
            For Each dbRecord As DbAssetCategory In atRecords
                drRow = dtRecords.NewRow()
                dbRecord.SetRowMerge(drRow)
                dtRecords.Rows.Add(drRow)
            Next
            Using sbcBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbcBulkCopy.DestinationTableName = "#Source"
                For Each dcColumn As DataColumn In dtRecords.Columns
                    ' Columns are mapped by name because #Source has the extra __RecordIndex__
                    ' column. Leaving that column unmapped lets the server fill it from the
                    ' identity.
                    sbcBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next
                sbcBulkCopy.WriteToServer(dtRecords)
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Creates a temporary table named #Source to be used for merging to the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' The staging table exists only in this connection's session, so other connections can
        ' each create their own #Source. The IDENTITY(0, 1) column numbers rows 0, 1, 2 in the
        ' order they are bulk-copied, which is the order of the records array. That makes
        ' __RecordIndex__ the array index ProcessMerge uses to find each object again. Strings are
        ' NVARCHAR(MAX) so staging never truncates a value.
        Dim strSql As String = "CREATE TABLE [#Source] ([AssetCategoryID] BIGINT, [AssetCategoryDescription] NVARCHAR(MAX), [AssetCategoryIsActive] BIT, [AssetCategoryCode] NVARCHAR(MAX), [AssetCategoryGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Creates a temporary table named #Source to be used for bulk deleting records from the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSql As String = "CREATE TABLE [#Source] ([AssetCategoryID] BIGINT)"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Drops the temporary #Source table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' DROP fails if #Source does not exist, which is why callers create it before entering the
        ' Try.
        Dim strSql As String = "DROP TABLE [#Source]"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Creates a DataTable with auto-merge columns mapped to the table columns of eaAssetCategory.
    ''' </summary>
    ''' <returns>The created DataTable instance</returns>
    Private Shared Function CreateBulkMergeTable() As DataTable
        ' Column names must equal the #Source column names, because the bulk copy maps by name.
        ' Their order must match the positions SetRowMerge writes.
        Dim bulkMerge As New DataTable("eaAssetCategory")
        With bulkMerge.Columns
            .Add("AssetCategoryID", GetType(Int64))
            .Add("AssetCategoryDescription", GetType(String))
            .Add("AssetCategoryIsActive", GetType(Boolean))
            .Add("AssetCategoryCode", GetType(String))
            .Add("AssetCategoryGuid", GetType(Guid))
        End With
        Return bulkMerge
    End Function

    ''' <summary>
    ''' Creates a DataTable with bulk delete columns mapped to the table columns of eaAssetCategory.
    ''' </summary>
    ''' <returns>The created DataTable instance</returns>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        ' The column name must equal the #Source column, since the bulk copy maps by name.
        Dim bulkDelete As New DataTable("eaAssetCategory")
        With bulkDelete.Columns
            .Add("AssetCategoryID", GetType(Int64))
        End With
        Return bulkDelete
    End Function


    ''' <summary>
    ''' Populates a DbAssetCategory object from the matching row of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scCommand">The SqlCommand to use to fill the object</param>
    ''' <returns>The DbAssetCategory matching the SqlCommand criteria</returns>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbAssetCategory
        Dim dbRecord As DbAssetCategory = Nothing

        Using sdrReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                ' Only one record to read
                If sdrReader.Read() Then
                    ' Only the first row is read; if none matches, Nothing is returned.
                    dbRecord = New DbAssetCategory(sdrReader)
                End If
            Finally
                sdrReader.Close()
            End Try
        End Using

        Return dbRecord
    End Function
    ''' <summary>
    ''' Populates a List of DbAssetCategory objects from the matching rows of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scCommand">The SqlCommand to use to fill the List</param>
    ''' <returns>The List of DbAssetCategory objects matching the SqlCommand criteria</returns>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbAssetCategory)
        Dim lstRecords As New List(Of DbAssetCategory)

        Using sdrReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                While sdrReader.Read()
                    lstRecords.Add(New DbAssetCategory(sdrReader))
                End While
            Finally
                sdrReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#Region "SQL Template Code"
    'The following code should only be used in the Business Entity class in case the class is not derived from another business entity.
    'Otherwise, this code should go into the base class and the code below should be removed.
    ''' <summary>
    ''' Creates a new SqlParameter object with the given name, type and value.
    ''' </summary>
    ''' <param name="strName">The name of the parameter</param>
    ''' <param name="sdtType">The type of the parameter</param>
    ''' <param name="objValue">The value of the parameter</param>
    ''' <returns>The newly created SqlParameter object</returns>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        Dim spParam As New SqlParameter(strName, sdtType)
        spParam.Value = objValue

        Return spParam
    End Function

#End Region

#Region "SQL Generated Code"
    'The following code is automatically generated by the CodeSmith template and should not be manually edited
    ''' <summary>
    ''' Creates a new SELECT SqlCommand using the given properties.
    ''' </summary>
    ''' <param name="astrWhere">Names of fields for WHERE criteria</param>
    ''' <param name="aspParams">SqlParameters for WHERE criteria</param>
    ''' <param name="astrSort">Names of fields for sort criteria</param>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' The reader constructor and the Ordinals class rely on this column order.
        Dim strSql As String = "SELECT [AssetCategoryID], [AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode], [AssetCategoryGuid]" & vbCrLf & "FROM [eaAssetCategory]"
        Dim scSelect As SqlCommand

        ' Add WHERE Clause if any and needed
        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            ' Each fragment is wrapped in parentheses and joined with AND. For example, {"[A] =
            ' @A", "[B] = @B"} becomes WHERE ([A] = @A) AND ([B] = @B) over two lines. Fragments
            ' are inserted as text, so values belong in aspParams.
            strSql &= vbCrLf & "WHERE (" & String.Join((")" & vbCrLf & "AND ("), astrWhere) & ")"
        End If

        ' Add ORDER BY Clause if any
        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            ' Sort entries are inserted as given. Without them, the row order is not specified.
            strSql &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        ' Create new SqlCommand instance
        scSelect = New SqlCommand(strSql, scConnection, stTransaction)
        scSelect.CommandTimeout = SQLTIMEOUT

        ' Add parameters
        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            ' A SqlParameter can belong to only one command's collection at a time, so fresh
            ' parameters are needed for each call.
            scSelect.Parameters.AddRange(aspParams)
        End If

        Return scSelect
    End Function

    ''' <summary>
    ''' Creates a new INSERT SqlCommand. 
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' ExecuteScalar reads the first column of the first row of the final SELECT, which is the
        ' new identity. OUTPUT INTO a table variable is accepted even when the target table has
        ' enabled triggers, where a bare OUTPUT clause is rejected.
        Dim strSql As String = "DECLARE @Output TABLE([AssetCategoryID] BIGINT);" & vbCrLf & "INSERT INTO [eaAssetCategory] ([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode], [AssetCategoryGuid])" & vbCrLf & "OUTPUT INSERTED.[AssetCategoryID] INTO @Output" & vbCrLf & "VALUES (@AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode, @AssetCategoryGuid);" & vbCrLf & "SELECT * FROM @Output"

        Dim scInsert As New SqlCommand(strSql, scConnection, stTransaction)
        scInsert.CommandTimeout = SQLTIMEOUT

        ' Add parameters
        scInsert.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar)
        scInsert.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit)
        scInsert.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar)
        scInsert.Parameters.Add("@AssetCategoryGuid", SqlDbType.UniqueIdentifier)

        Return scInsert
    End Function

    ''' <summary>
    ''' Creates a new UPDATE SqlCommand. 
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String = "UPDATE [eaAssetCategory]" & vbCrLf & "SET [AssetCategoryDescription] = @AssetCategoryDescription, [AssetCategoryIsActive] = @AssetCategoryIsActive, [AssetCategoryCode] = @AssetCategoryCode, [AssetCategoryGuid] = @AssetCategoryGuid" & vbCrLf & "WHERE ([AssetCategoryID] = @AssetCategoryID)"

        Dim scUpdate As New SqlCommand(strSql, scConnection, stTransaction)
        scUpdate.CommandTimeout = SQLTIMEOUT

        ' Add parameters
        scUpdate.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt)
        scUpdate.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar)
        scUpdate.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit)
        scUpdate.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar)
        scUpdate.Parameters.Add("@AssetCategoryGuid", SqlDbType.UniqueIdentifier)

        Return scUpdate
    End Function

    ''' <summary>
    ''' Creates a new DELETE SqlCommand. 
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String = "DELETE FROM [eaAssetCategory]" & vbCrLf & "WHERE [AssetCategoryID] = @AssetCategoryID"

        Dim scDelete As New SqlCommand(strSql, scConnection, stTransaction)
        scDelete.CommandTimeout = SQLTIMEOUT

        ' Add parameters
        scDelete.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt)

        Return scDelete
    End Function

    ''' <summary>
    ''' Creates a new BulkMerge SqlCommand. 
    ''' </summary>
    ''' <param name="blnInsert">Flags if MERGE can issue INSERT queries or not</param>
    ''' <param name="blnUpdate">Flags if MERGE can issue UPDATE queries or not</param>
    ''' <param name="blnDelete">Flags if MERGE can issue DELETE queries or not</param>
    ''' <param name="astrPartitionFields">Names of the partition fields for incremental synchronization</param>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Rows are matched on AssetCategoryID alone. Objects never saved carry the default ID 0,
        ' so they take the NOT MATCHED BY TARGET branch unless the table holds a row with ID 0.
        ' When partition fields are given, each adds an equality to the ON clause. The delete
        ' branch then compares them to @-parameters of the same names, which have to be on the
        ' command.
        Dim strSql As String = "DECLARE @Output TABLE([AssetCategoryID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & "MERGE INTO [eaAssetCategory] AS d" & vbCrLf & "USING [#Source] AS s" & vbCrLf & "ON (d.[AssetCategoryID] = s.[AssetCategoryID])" & vbCrLf

        ' If partitioning fields are defined...
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Add ON clause additions for partitioning
            strSql &= "AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbCrLf
        End If

        If blnInsert Then
            strSql &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strSql &= "    THEN INSERT ([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode], [AssetCategoryGuid])" & vbCrLf
            strSql &= "    VALUES (s.[AssetCategoryDescription], s.[AssetCategoryIsActive], s.[AssetCategoryCode], s.[AssetCategoryGuid])" & vbCrLf
        End If
        ' With deletes allowed, every table row whose ID is not in #Source is removed, so an empty
        ' source deletes all rows (within the partition, if one is given).
        If blnDelete Then
            ' If partitioning fields are defined...
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' Add NOT MATCHED BY SOURCE clause additions for partitioning
                strSql &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbCrLf
            Else
                strSql &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strSql &= "    THEN DELETE" & vbCrLf
        End If
        If blnUpdate Then
            ' An update fires only when at least one column differs. Two NULLs count as equal, and
            ' NULL against a value counts as different. Unchanged rows produce no output row and
            ' are not counted as updated. Strings are compared under the database default
            ' collation, so whether a case-only change counts depends on that collation.
            strSql &= "WHEN MATCHED AND ((NOT ((d.[AssetCategoryDescription] IS NOT NULL AND s.[AssetCategoryDescription] IS NOT NULL AND d.[AssetCategoryDescription] COLLATE DATABASE_DEFAULT = s.[AssetCategoryDescription] COLLATE DATABASE_DEFAULT) OR (d.[AssetCategoryDescription] IS NULL AND s.[AssetCategoryDescription] IS NULL))) OR (NOT ((d.[AssetCategoryIsActive] IS NOT NULL AND s.[AssetCategoryIsActive] IS NOT NULL AND d.[AssetCategoryIsActive] = s.[AssetCategoryIsActive]) OR (d.[AssetCategoryIsActive] IS NULL AND s.[AssetCategoryIsActive] IS NULL))) OR (NOT ((d.[AssetCategoryCode] IS NOT NULL AND s.[AssetCategoryCode] IS NOT NULL AND d.[AssetCategoryCode] COLLATE DATABASE_DEFAULT = s.[AssetCategoryCode] COLLATE DATABASE_DEFAULT) OR (d.[AssetCategoryCode] IS NULL AND s.[AssetCategoryCode] IS NULL))) OR (NOT ((d.[AssetCategoryGuid] IS NOT NULL AND s.[AssetCategoryGuid] IS NOT NULL AND d.[AssetCategoryGuid] = s.[AssetCategoryGuid]) OR (d.[AssetCategoryGuid] IS NULL AND s.[AssetCategoryGuid] IS NULL))))" & vbCrLf
            strSql &= "    THEN UPDATE SET d.[AssetCategoryDescription] = s.[AssetCategoryDescription], d.[AssetCategoryIsActive] = s.[AssetCategoryIsActive], d.[AssetCategoryCode] = s.[AssetCategoryCode], d.[AssetCategoryGuid] = s.[AssetCategoryGuid]" & vbCrLf
        End If

        ' MERGE may name source columns in its OUTPUT clause, and that is how each output row is
        ' tied to s.[__RecordIndex__]. For deleted rows, INSERTED.[AssetCategoryID] and the source
        ' index are both NULL. The rows go into @Output and come back through the final SELECT,
        ' the one result set ProcessMerge reads.
        strSql &= "OUTPUT INSERTED.[AssetCategoryID], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strSql &= "SELECT * FROM @Output"


        Dim scMerge As New SqlCommand(strSql, scConnection, stTransaction)
        scMerge.CommandTimeout = SQLTIMEOUT

        Return scMerge
    End Function

    ''' <summary>
    ''' Creates a new BulkDelete SqlCommand. 
    ''' </summary>
    ''' <param name="scConnection">The SqlConnection to be associated with this SqlCommand</param>
    ''' <param name="stTransaction">The SqlTransaction to be associated with this SqlCommand (can be Nothing (vb.null))</param>
    ''' <returns>The created SqlCommand instance</returns>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' With the join, each target row is deleted once even if its ID appears several times in
        ' #Source.
        Dim strSql As String = "DELETE d" & vbCrLf & "FROM [eaAssetCategory] d" & vbCrLf & "INNER JOIN [#Source] s ON d.[AssetCategoryID] = s.[AssetCategoryID]"

        Dim scDelete As New SqlCommand(strSql, scConnection, stTransaction)
        scDelete.CommandTimeout = SQLTIMEOUT

        Return scDelete
    End Function


#End Region


#Region "Utility Functions"

    'Custom utility code can go in here and will not be overwritten by the template


    Public Shared Function LoadByGuid(ByVal gidAssetCategoryGuid As Guid, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbAssetCategory
        ' Returns Nothing when no row has this Guid. If several rows share it, which one comes
        ' back is not specified, since there is no ORDER BY.
        Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetCategoryGuid] = @AssetCategoryGuid"}, New SqlParameter() {CreateParam("@AssetCategoryGuid", SqlDbType.UniqueIdentifier, gidAssetCategoryGuid)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function



#End Region


#Region "Async Template Code"
    'The following code is automatically generated by the CodeSmith template and should not be manually edited
    ''' <summary>
    ''' Column ordinals of the eaAssetCategory table fields.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        ''' <summary>
        ''' These are the positions of the columns in CreateSelect's SELECT list, the same positions
        ''' the reader constructor reads.
        ''' </summary>
        Public Const AssetCategoryID As Integer = 0
        Public Const AssetCategoryDescription As Integer = 1
        Public Const AssetCategoryIsActive As Integer = 2
        Public Const AssetCategoryCode As Integer = 3
        Public Const AssetCategoryGuid As Integer = 4

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Represents changes in the database in terms of inserted, updated and deleted records.
    ''' </summary>
    Public Structure Changes
        Public Total As Int32
        Public Inserted As Int32
        Public Updated As Int32
        Public Deleted As Int32

        Public Sub New(ByVal intInserted As Int32, ByVal intUpdated As Int32, ByVal intDeleted As Int32)
            ' Total is the sum of the three counts, e.g. 3 inserted, 2 updated and 1 deleted give
            ' Total 6. A default Changes has all four at 0.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure


    ''' <summary>
    ''' Loads and returns all the records in eaAssetCategory table as a List of DbAssetCategory objects.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A List of DbAssetCategory objects</returns>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbAssetCategory))
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads and returns records from the eaAssetCategory table that match a given primary key value as a DbAssetCategory object.
    ''' </summary>
    ''' <param name="lngAssetCategoryID">The primary key value to match</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The DbAssetCategory that matches the given primary key value</returns>
    Public Shared Async Function LoadByIDAsync(ByVal lngAssetCategoryID As Int64, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbAssetCategory)
        Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetCategoryID] = @AssetCategoryID"}, New SqlParameter() {CreateParam("@AssetCategoryID", SqlDbType.BigInt, lngAssetCategoryID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function


    ''' <summary>
    ''' Saves the values of this DbAssetCategory into an existing or new row of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        ' This follows the same flow and flag rules as Save.
        If m_blnIsNew Then
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scInsert)

                Me.AssetCategoryID = CLng(Await scInsert.ExecuteScalarAsync())

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using
        Else
            If m_blnIsDirty Then
                Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scUpdate)
                    Await scUpdate.ExecuteNonQueryAsync()

                    m_blnIsNew = False
                    m_blnIsDirty = False

                End Using
            End If
        End If
    End Function

    ''' <summary>
    ''' Deletes the row from the eaAssetCategory table that matches the value of this DbAssetCategory's primary key.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scDelete)
                Await scDelete.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Saves the field values of New or Dirty objects in the given list to thematching rows in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to save</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim llRecords As New LinkedList(Of DbAssetCategory)
        Dim sSaveStats As Changes

        For Each dbRecord As DbAssetCategory In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                llRecords.AddLast(dbRecord) ' new records marked for insert Or modified records hopefully marked for update
            End If
        Next

        ' As in Save, inserts and updates are allowed but not deletes.
        sSaveStats = Await BulkMergeAsync(llRecords.ToArray(), True, True, False, scConnection, stTransaction)

        Return sSaveStats
    End Function
    ''' <summary>
    ''' Synchronizes the data in the given list with the rows in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to synchronize</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' As in Sync, any table row whose ID is not in the list is removed, so an empty list
        ' empties the table.
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function
    ''' <summary>
    ''' Deletes all the rows from the eaAssetCategory table mathching the primary keys of the objects in the given list.
    ''' </summary>
    ''' <param name="lstRecords">The list of objects to be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The number of rows deleted</returns>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbAssetCategory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ' Used for saving a batch of records
    ''' <summary>
    ''' Merges the given records with the records in the eaAssetCategory table.
    ''' </summary>
    ''' <param name="atRecords">The array of DbAssetCategory objects to merge</param>
    ''' <param name="blnInsert">Flags if source records not in the destination can be inserted</param>
    ''' <param name="blnUpdate">Flags if source records in the destination can be updated</param>
    ''' <param name="blnDelete">Flags if destination records not in the source can be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>A Changes structure containing the number and type of changes that were incurred in the database</returns>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbAssetCategory(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim sChanges As Changes
        ' This uses the same create-outside, drop-in-Finally order as BulkMerge.
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                sChanges = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            ' Await is not allowed in a Finally block in Visual Basic, so the drop runs
            ' synchronously here.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Mark all merged objects as non-new and non-dirty 
        For Each dbRecord As DbAssetCategory In atRecords
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return sChanges
    End Function

    ''' <summary>
    ''' Deletes the given records from the eaAssetCategory table.
    ''' </summary>
    ''' <param name="atRecords">The array of DbAssetCategory objects whose corresponding rows need to be deleted</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    ''' <returns>The number of rows deleted</returns>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbAssetCategory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
        Dim drRow As DataRow
        Dim intDeleted As Int32
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using dtRecords As DataTable = CreateBulkDeleteTable()
                For Each dbRecord As DbAssetCategory In atRecords
                    drRow = dtRecords.NewRow()
                    dbRecord.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)
                Next

                Using sbcBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbcBulkCopy.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In dtRecords.Columns
                        sbcBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next
                    sbcBulkCopy.WriteToServer(dtRecords)
                End Using
            End Using

            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intDeleted = Await scCommand.ExecuteNonQueryAsync()
            End Using
        Finally
            ' Await is not allowed in a Finally block in Visual Basic, so the drop runs
            ' synchronously here.
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        Return intDeleted
    End Function

    ''' <summary>
    ''' Processes results from a Merge command 
    ''' </summary>
    ''' <param name="atRecords">An array of DbAssetCategory records used for merging</param>
    ''' <param name="scMerge">An SqlCommand created on the basis of the CreateBulkMerge command and prepared for execution.</param>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbAssetCategory(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Int32 = 0, intUpdated As Int32 = 0, intDeleted As Int32 = 0
        Using sdrChanges As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                Dim dbRecord As DbAssetCategory
                ' The same row handling as ProcessMerge applies: a NULL index marks a deleted row,
                ' and any other index points into atRecords.
                While Await sdrChanges.ReadAsync()
                    ' Read the updated identity values, table name 
                    ' and index/record number/position in the BulkMerge table
                    If Not sdrChanges.IsDBNull(2) Then
                        dbRecord = atRecords(CInt(sdrChanges(2)))
                        dbRecord.AssetCategoryID = CLng(sdrChanges(0))
                    End If

                    Select Case CStr(sdrChanges(1)).ToLowerInvariant()
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                End While
            Finally
                sdrChanges.Close()
            End Try
        End Using
        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function


    ''' <summary>
    ''' Creates a temporary table named #Source to be used for merging to the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSql As String = "CREATE TABLE [#Source] ([AssetCategoryID] BIGINT, [AssetCategoryDescription] NVARCHAR(MAX), [AssetCategoryIsActive] BIT, [AssetCategoryCode] NVARCHAR(MAX), [AssetCategoryGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync()
        End Using
    End Function
    ''' <summary>
    ''' Creates a temporary table named #Source to be used for bulk deleting records from the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSql As String = "CREATE TABLE [#Source] ([AssetCategoryID] BIGINT)"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync()
        End Using
    End Function
    ''' <summary>
    ''' Drops the temporary #Source table.
    ''' </summary>
    ''' <param name="scConnection">An open SqlConnection object to be used for the database operation</param>
    ''' <param name="stTransaction">An optional SqlTransaction object in context of which the operation will be executed, Nothing (vb.null) otherwise</param>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSql As String = "DROP TABLE [#Source]"
        Using scDrop As New SqlCommand(strSql, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync()
        End Using
    End Function


    ''' <summary>
    ''' Populates a DbAssetCategory object from the matching row of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scCommand">The SqlCommand to use to fill the object</param>
    ''' <returns>The DbAssetCategory matching the SqlCommand criteria</returns>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbAssetCategory)
        Dim dbRecord As DbAssetCategory = Nothing

        Using sdrReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                ' Only one record to read
                If Await sdrReader.ReadAsync() Then
                    dbRecord = New DbAssetCategory(sdrReader)
                End If
            Finally
                sdrReader.Close()
            End Try
        End Using

        Return dbRecord
    End Function
    ''' <summary>
    ''' Populates a List of DbAssetCategory objects from the matching rows of the eaAssetCategory table.
    ''' </summary>
    ''' <param name="scCommand">The SqlCommand to use to fill the List</param>
    ''' <returns>The List of DbAssetCategory objects matching the SqlCommand criteria</returns>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbAssetCategory))
        Dim lstRecords As New List(Of DbAssetCategory)

        Using sdrReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                While Await sdrReader.ReadAsync()
                    lstRecords.Add(New DbAssetCategory(sdrReader))
                End While
            Finally
                sdrReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#End Region


End Class
