' Maps one row of the iInventory table onto an object that raises change notifications and tracks
' whether it is new or modified, and reads and writes that row through SqlClient. Single records
' load through a SELECT built by CreateSelect and a reader constructor that reads columns by
' position. Save picks INSERT for a new record or UPDATE for a dirty one, then copies the server's
' key and row version back into the object. Bulk save, sync and delete create a session temp table
' #Source, bulk-copy rows into it, run a MERGE or joined DELETE against it and drop it in a
' Finally block. Column order is shared by the reader constructor, the parameter setters, the
' DataTable builders and the SQL text, so a column change must be made in all of them; the Async
' members follow the same steps.
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Every data property setter compares the old and new value first and raises PropertyChanged only
''' on a real change, so bound views are not refreshed by assignments that change nothing.
''' </summary>
Public Class DbInventory
    Implements INotifyPropertyChanged

    '''
    ''' Standard timeout for queries in ms.
    '''
    Public Const SQLTIMEOUT As Integer = 30000

    '''
    ''' Bound columns.
    '''
    Private m_lngInventoryID As Long
    ''' <summary>
    ''' The quantity fields hold Integer values that travel as SqlDbType.Int parameters and INT
    ''' temp-table columns, so values outside the Int32 range cannot be represented anywhere in this
    ''' class.
    ''' </summary>
    Private m_intInventoryMinStockQty As Integer
    Private m_intInventoryMaxStockQty As Integer
    Private m_intInventoryReorderStockQty As Integer
    Private m_intInventoryPackedQty As Integer
    Private m_intInventoryInStockQty As Integer
    ''' <summary>
    ''' AssetID, LocationID and DepartmentID are kept as Long here but are sent as SqlDbType.Decimal
    ''' parameters and staged in DECIMAL(29,9) temp columns; SqlClient does the conversion when the
    ''' value is written.
    ''' </summary>
    Private m_decAssetID As Long
    Private m_strInventoryUnit As String
    Private m_decInventoryCost As Decimal
    Private m_decLocationID As Long
    Private m_decDepartmentID As Long
    Private m_strInventorySync As String
    Private m_gInventoryGuid As Guid
    ''' <summary>
    ''' Filled from the 8-byte binary row version column through GetRowVersion, and left at 0 when
    ''' that column is null on load or when the record has never been saved.
    ''' </summary>
    Private m_lngInventoryRowVersion As ULong

    '''
    ''' Flag set when record is new or has been modified.
    '''
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' m_blnIsNew makes Save use INSERT and makes the single-record Delete do nothing;
    ''' m_blnIsDirty, set by each setter except InventoryID, makes Save use UPDATE. A successful
    ''' Save or bulk merge clears both.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    '''
    ''' Handler for property changed event.
    '''
    Public Event PropertyChanged(ByVal obj As Object, ByVal args As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    '''
    ''' Structure to hold changes to the database.
    '''
    Public Structure Changes
        ''' <summary>
        ''' Total is filled only by the constructor, so later writes to Inserted, Updated or Deleted
        ''' do not change it.
        ''' </summary>
        Dim Total As Integer
        Dim Inserted As Integer
        Dim Updated As Integer
        Dim Deleted As Integer
        Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            ' For example, New(2, 1, 0) gives Total 3, Inserted 2, Updated 1 and Deleted 0, which
            ' is how ProcessMerge reports two inserted rows and one updated row.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure

    ''' <remarks>Defined for convenience so that ordinals do not need to be hardcoded.</remarks>
    Protected NotInheritable Class Ordinals
        ''' <summary>
        ''' These positions match the column order of the SELECT in CreateSelect, which the loading
        ''' constructor also reads by index 0 to 13.
        ''' </summary>
        Public Const InventoryID As Integer = 0
        Public Const InventoryMinStockQty As Integer = 1
        Public Const InventoryMaxStockQty As Integer = 2
        Public Const InventoryReorderStockQty As Integer = 3
        Public Const InventoryPackedQty As Integer = 4
        Public Const InventoryInStockQty As Integer = 5
        Public Const AssetID As Integer = 6
        Public Const InventoryUnit As Integer = 7
        Public Const InventoryCost As Integer = 8
        Public Const LocationID As Integer = 9
        Public Const DepartmentID As Integer = 10
        Public Const InventorySync As Integer = 11
        Public Const InventoryGuid As Integer = 12
        Public Const InventoryRowVersion As Integer = 13
        ''' <summary>
        ''' The private constructor stops instances from being created, so the class serves only as
        ''' a holder for the constants.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

#Region "Properties"

    '''
    ''' Primary key.
    '''
    Public Property InventoryID As Long
        Get
            Return m_lngInventoryID
        End Get
        Set(ByVal value As Long)
            ' Object.Equals boxes both Long values and compares them by value; changing the key
            ' raises PropertyChanged but does not set the dirty flag, so on its own it never leads
            ' to an UPDATE.
            If Not Object.Equals(m_lngInventoryID, value) Then
                m_lngInventoryID = value
                RaisePropertyChanged("InventoryID")
            End If
        End Set
    End Property

    Public Property InventoryMinStockQty As Integer
        Get
            Return m_intInventoryMinStockQty
        End Get
        Set(ByVal value As Integer)
            ' Each data setter follows the same pattern: compare, store, mark dirty, notify.
            ' Assigning the value already held leaves the dirty flag as it was.
            If Not Object.Equals(m_intInventoryMinStockQty, value) Then
                m_intInventoryMinStockQty = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryMinStockQty")
            End If
        End Set
    End Property

    Public Property InventoryMaxStockQty As Integer
        Get
            Return m_intInventoryMaxStockQty
        End Get
        Set(ByVal value As Integer)
            ' A changed maximum is written back on the next Save or bulk merge; no check against
            ' the minimum or reorder quantity is made here.
            If Not Object.Equals(m_intInventoryMaxStockQty, value) Then
                m_intInventoryMaxStockQty = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryMaxStockQty")
            End If
        End Set
    End Property

    Public Property InventoryReorderStockQty As Integer
        Get
            Return m_intInventoryReorderStockQty
        End Get
        Set(ByVal value As Integer)
            If Not Object.Equals(m_intInventoryReorderStockQty, value) Then
                m_intInventoryReorderStockQty = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryReorderStockQty")
            End If
        End Set
    End Property

    Public Property InventoryPackedQty As Integer
        Get
            Return m_intInventoryPackedQty
        End Get
        Set(ByVal value As Integer)
            ' The packed and in-stock quantities are stored as given, including negative numbers,
            ' since the setter only compares and stores.
            If Not Object.Equals(m_intInventoryPackedQty, value) Then
                m_intInventoryPackedQty = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryPackedQty")
            End If
        End Set
    End Property

    Public Property InventoryInStockQty As Integer
        Get
            Return m_intInventoryInStockQty
        End Get
        Set(ByVal value As Integer)
            If Not Object.Equals(m_intInventoryInStockQty, value) Then
                m_intInventoryInStockQty = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryInStockQty")
            End If
        End Set
    End Property

    Public Property AssetID As Long
        Get
            Return m_decAssetID
        End Get
        Set(ByVal value As Long)
            ' The Long is compared by value here; a change marks the record dirty even though the
            ' database side stores the value in a decimal column.
            If Not Object.Equals(m_decAssetID, value) Then
                m_decAssetID = value
                m_blnIsDirty = True
                RaisePropertyChanged("AssetID")
            End If
        End Set
    End Property

    Public Property InventoryUnit As String
        Get
            Return m_strInventoryUnit
        End Get
        Set(ByVal value As String)
            ' Strings are compared by value, but Nothing and an empty string are not equal, so
            ' switching between them marks the record dirty and later writes NULL or an empty
            ' string.
            If Not Object.Equals(m_strInventoryUnit, value) Then
                m_strInventoryUnit = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryUnit")
            End If
        End Set
    End Property

    Public Property InventoryCost As Decimal
        Get
            Return m_decInventoryCost
        End Get
        Set(ByVal value As Decimal)
            ' Decimal comparison is by value, so 1.0 and 1.00 count as equal and do not mark the
            ' record dirty.
            If Not Object.Equals(m_decInventoryCost, value) Then
                m_decInventoryCost = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryCost")
            End If
        End Set
    End Property

    Public Property LocationID As Long
        Get
            Return m_decLocationID
        End Get
        Set(ByVal value As Long)
            If Not Object.Equals(m_decLocationID, value) Then
                m_decLocationID = value
                m_blnIsDirty = True
                RaisePropertyChanged("LocationID")
            End If
        End Set
    End Property

    Public Property DepartmentID As Long
        Get
            Return m_decDepartmentID
        End Get
        Set(ByVal value As Long)
            If Not Object.Equals(m_decDepartmentID, value) Then
                m_decDepartmentID = value
                m_blnIsDirty = True
                RaisePropertyChanged("DepartmentID")
            End If
        End Set
    End Property

    Public Property InventorySync As String
        Get
            Return m_strInventorySync
        End Get
        Set(ByVal value As String)
            ' Nothing is allowed here and is turned into DBNull.Value wherever the value is sent
            ' to the database.
            If Not Object.Equals(m_strInventorySync, value) Then
                m_strInventorySync = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventorySync")
            End If
        End Set
    End Property

    Public Property InventoryGuid As Guid
        Get
            Return m_gInventoryGuid
        End Get
        Set(ByVal value As Guid)
            ' Guid values are compared by their 16 bytes; Guid.Empty is the default for a new
            ' record until a caller assigns a value.
            If Not Object.Equals(m_gInventoryGuid, value) Then
                m_gInventoryGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryGuid")
            End If
        End Set
    End Property

    '''
    ''' Unique record version.
    '''
    Public Property InventoryRowVersion As ULong
        Get
            ' The getter returns the value converted by GetRowVersion, so a larger number means a
            ' later server-side change to the row.
            Return m_lngInventoryRowVersion
        End Get
        Private Set(ByVal value As ULong)
            ' The setter is private, so only the load and save code inside this class assigns it
            ' from server output; an assignment here also sets the dirty flag, which the save
            ' paths then clear.
            If Not Object.Equals(m_lngInventoryRowVersion, value) Then
                m_lngInventoryRowVersion = value
                m_blnIsDirty = True
                RaisePropertyChanged("InventoryRowVersion")
            End If
        End Set
    End Property

#End Region

#Region "Constructors"

    '''
    ''' Default constructor.
    '''
    Public Sub New()
        ' Set flag.
        m_blnIsNew = True
    End Sub

    '''
    ''' Constructor for loading data.
    '''
    Protected Sub New(ByVal drReader As SqlDataReader)
        ' Set values.
        m_lngInventoryID = CLng(drReader.Item(0))
        ' Columns are read by position and must come from the SELECT text in CreateSelect; CInt,
        ' CLng, CStr and CDec are applied without null checks for columns 0 to 10, so a null there
        ' throws. This constructor leaves both flags False, so a loaded record is treated as
        ' existing and clean.
        m_intInventoryMinStockQty = CInt(drReader.Item(1))
        m_intInventoryMaxStockQty = CInt(drReader.Item(2))
        m_intInventoryReorderStockQty = CInt(drReader.Item(3))
        m_intInventoryPackedQty = CInt(drReader.Item(4))
        m_intInventoryInStockQty = CInt(drReader.Item(5))
        ' CLng converts whatever numeric type the reader gives for the column, so a decimal value
        ' with a fraction would be rounded to a whole number here.
        m_decAssetID = CLng(drReader.Item(6))
        m_strInventoryUnit = CStr(drReader.Item(7))
        m_decInventoryCost = CDec(drReader.Item(8))
        m_decLocationID = CLng(drReader.Item(9))
        m_decDepartmentID = CLng(drReader.Item(10))
        ' InventorySync is the only text column that can be null: DBNull becomes Nothing, and
        ' SetParamsInsert, SetParamsUpdate and SetRowMerge turn it back into DBNull.
        m_strInventorySync = If(drReader.IsDBNull(11), Nothing, CStr(drReader.Item(11)))
        ' CType unboxes the value straight to Guid, so a null in this column throws an
        ' InvalidCastException.
        m_gInventoryGuid = CType(drReader.Item(12), Guid)
        ' A null row version becomes 0UL; otherwise the byte array is passed to GetRowVersion,
        ' which reverses the array before converting it.
        m_lngInventoryRowVersion = If(drReader.IsDBNull(13), 0UL, GetRowVersion(CType(drReader.Item(13), Byte())))
    End Sub

#End Region

#Region "Property Changed"

    '''
    ''' Method to raise the property changed event.
    '''
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        ' Check for registered handlers.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

#End Region

#Region "Params and Fields"

    '''
    ''' Method to add params for saving.
    '''
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        ' Set params.
        scCommand.Parameters(0).Value = m_intInventoryMinStockQty
        ' Parameters are set by index, and CreateInsert adds them without an InventoryID, so index
        ' 0 is the minimum quantity; the order here must match the Add calls in CreateInsert.
        scCommand.Parameters(1).Value = m_intInventoryMaxStockQty
        scCommand.Parameters(2).Value = m_intInventoryReorderStockQty
        scCommand.Parameters(3).Value = m_intInventoryPackedQty
        scCommand.Parameters(4).Value = m_intInventoryInStockQty
        ' The Long value goes into a parameter declared as SqlDbType.Decimal, and SqlClient
        ' converts it when the command runs.
        scCommand.Parameters(5).Value = m_decAssetID
        scCommand.Parameters(6).Value = m_strInventoryUnit
        scCommand.Parameters(7).Value = m_decInventoryCost
        scCommand.Parameters(8).Value = m_decLocationID
        scCommand.Parameters(9).Value = m_decDepartmentID
        ' A SqlParameter whose Value is Nothing counts as not supplied, so null is sent as
        ' DBNull.Value; the CType to Object gives both branches of If() the common type Object.
        scCommand.Parameters(10).Value = If(m_strInventorySync Is Nothing, DBNull.Value, CType(m_strInventorySync, Object))
        ' No InventoryRowVersion is sent, because the INSERT lets the server generate it and
        ' returns it through OUTPUT.
        scCommand.Parameters(11).Value = m_gInventoryGuid
    End Sub

    '''
    ''' Method to add params for saving.
    '''
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        ' Set params.
        scCommand.Parameters(0).Value = m_lngInventoryID
        ' All indexes are shifted by one from SetParamsInsert because CreateUpdate adds
        ' @InventoryID first, and it is this key that selects the row to update.
        scCommand.Parameters(1).Value = m_intInventoryMinStockQty
        scCommand.Parameters(2).Value = m_intInventoryMaxStockQty
        scCommand.Parameters(3).Value = m_intInventoryReorderStockQty
        scCommand.Parameters(4).Value = m_intInventoryPackedQty
        scCommand.Parameters(5).Value = m_intInventoryInStockQty
        scCommand.Parameters(6).Value = m_decAssetID
        scCommand.Parameters(7).Value = m_strInventoryUnit
        scCommand.Parameters(8).Value = m_decInventoryCost
        scCommand.Parameters(9).Value = m_decLocationID
        scCommand.Parameters(10).Value = m_decDepartmentID
        ' Same DBNull conversion as in SetParamsInsert, so a record can have its sync value set
        ' back to NULL by an update.
        scCommand.Parameters(11).Value = If(m_strInventorySync Is Nothing, DBNull.Value, CType(m_strInventorySync, Object))
        scCommand.Parameters(12).Value = m_gInventoryGuid
    End Sub

    '''
    ''' Method to add params for deleting.
    '''
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        ' Set params.
        scCommand.Parameters(0).Value = m_lngInventoryID
    End Sub

#End Region

#Region "Row Methods"

    '''
    ''' Method to set row values for merging.
    '''
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        ' Set values.
        drRow(0) = m_lngInventoryID
        ' Column indexes follow the Add order in CreateBulkMergeTable. A new record still holds
        ' InventoryID 0 here, so in the MERGE it goes to the NOT MATCHED BY TARGET branch unless a
        ' target row has key 0.
        drRow(1) = m_intInventoryMinStockQty
        drRow(2) = m_intInventoryMaxStockQty
        drRow(3) = m_intInventoryReorderStockQty
        drRow(4) = m_intInventoryPackedQty
        drRow(5) = m_intInventoryInStockQty
        ' The DataTable column is typed Long, and SqlBulkCopy converts it to the DECIMAL(29,9)
        ' column of #Source.
        drRow(6) = m_decAssetID
        drRow(7) = m_strInventoryUnit
        drRow(8) = m_decInventoryCost
        drRow(9) = m_decLocationID
        drRow(10) = m_decDepartmentID
        ' DataRow columns reject Nothing for a value type and store DBNull for missing values, so
        ' a null sync value is written as DBNull.Value explicitly.
        drRow(11) = If(m_strInventorySync Is Nothing, DBNull.Value, CType(m_strInventorySync, Object))
        ' The row version is not placed in the row, because the MERGE takes the new version from
        ' its OUTPUT clause and does not write it.
        drRow(12) = m_gInventoryGuid
    End Sub

    '''
    ''' Method to set row values for merging.
    '''
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        ' Set values.
        drRow(0) = m_lngInventoryID
    End Sub

    '''
    ''' Utility method used to convert the incoming byte array into a 64-bit unsigned integer.
    '''
    Private Shared Function GetRowVersion(ByVal abytInput As Byte()) As ULong
        ' Reverse array to convert from big endian to little endian. Only applies to Intel based processors.
        Array.Reverse(abytInput)

        ' Convert to UInt64.
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

#End Region

#Region "Load Methods"

    '''
    ''' Method used to load all records from the table.
    '''
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbInventory)
        ' Create select command.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            ' Load records.
            Return LoadFromCommandList(scCommand)

        End Using
    End Function

    '''
    ''' Method used to load record using primary key.
    '''
    Public Shared Function LoadByID(ByVal lngInventoryID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInventory
        ' Create select command.
        Using scCommand As SqlCommand = CreateSelect(New String() {"[InventoryID] = @InventoryID"}, New SqlParameter() {CreateParam("@InventoryID", SqlDbType.BigInt, lngInventoryID)}, Nothing, scConnection, stTransaction)

            ' Load record.
            Return LoadFromCommand(scCommand)

        End Using
    End Function

#End Region

#Region "Save and Delete Methods"

    '''
    ''' Method to save record.
    '''
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' The new check comes before the dirty check, so a new record is always inserted; a record
        ' that is neither new nor dirty makes no database call at all.
        If m_blnIsNew Then

            ' Create command.
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                ' Add params.
                SetParamsInsert(scCommand)

                ' Execute command.
                Using drReader As SqlDataReader = scCommand.ExecuteReader

                    ' Try to read first record.
                    Try
                        ' The insert batch ends with SELECT * FROM @Output, so the first row holds
                        ' the new identity in column 0 and the row version in column 1. OUTPUT
                        ' goes through a table variable because SQL Server rejects a plain OUTPUT
                        ' clause on a table with enabled triggers.
                        If drReader.Read Then

                            ' Set values.
                            InventoryID = CLng(drReader.Item(0))
                            ' Both assignments go through the properties, so PropertyChanged fires
                            ' for the key and the version; the version setter also marks the
                            ' record dirty, which is cleared below.
                            InventoryRowVersion = GetRowVersion(CType(drReader.Item(1), Byte()))
                        End If
                    Finally
                        ' Close reader.
                        drReader.Close()
                    End Try
                End Using

                ' Update flags.
                m_blnIsNew = False
                ' The flags are cleared after the key and version assignments; in the other order,
                ' the version setter would leave the record dirty. If the reader returned no row,
                ' the flags are still cleared and the key stays 0.
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            ' Create command.
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                ' Add params.
                SetParamsUpdate(scCommand)

                ' Execute command.
                InventoryRowVersion = GetRowVersion(CType(scCommand.ExecuteScalar, Byte()))

                ' Update flags.
                m_blnIsNew = False
                ' ExecuteScalar returns the first column of the first @Output row. If no row has
                ' the key, @Output is empty, the scalar is Nothing and GetRowVersion throws before
                ' this point, so the record keeps its dirty flag.
                m_blnIsDirty = False

            End Using
        End If
    End Sub

    '''
    ''' Method to delete record.
    '''
    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' Check state.
        If Not m_blnIsNew Then

            ' Create command.
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                ' Add params.
                SetParamsDelete(scCommand)

                ' Execute command.
                scCommand.ExecuteNonQuery()

            End Using
        End If
    End Sub

    '''
    ''' Method to save multiple records.
    '''
    Public Shared Function Save(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        ' Create list of dirty records.
        Dim lnlDirty As New LinkedList(Of DbInventory)
        ' Only new or dirty records are kept, so the returned Changes counts cover just those;
        ' records that were loaded and never changed skip the temp table entirely.
        For Each dbTable In lstRecords
            If dbTable.m_blnIsNew OrElse dbTable.m_blnIsDirty Then lnlDirty.AddLast(dbTable)
        Next

        ' Insert and update are on and delete is off, so rows in the table that are missing from
        ' the list are left alone; an empty list still creates and drops #Source and returns
        ' all-zero counts.
        Return BulkMerge(lnlDirty.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    '''
    ''' Method to synchronize multiple records.
    '''
    Public Shared Function Sync(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        ' Every record is sent and delete is on with no partition fields, so any iInventory row
        ' whose InventoryID is absent from the list is deleted. An empty list therefore deletes
        ' every row in the table.
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    '''
    ''' Method to delete multiple records.
    '''
    Public Shared Function Delete(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
        ' All records are passed, including new ones whose InventoryID is still 0; such keys match
        ' no row unless one has key 0, and matching nothing does not raise an error.
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    '''
    ''' Method used to merge multiple records into the database.
    '''
    Private Shared Function BulkMerge(ByVal atRecords As DbInventory(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        ' Create temp source table.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        ' Assigned only inside the Try block; if the upload or the MERGE throws, the exception
        ' passes through the Finally and this value is never returned.
        Dim chSummary As Changes

        ' #Source is a session temp table, so the create, the bulk copy, the MERGE and the drop
        ' must all use the same open connection and transaction. The create step sits outside the
        ' Try, so if it fails no drop is attempted.
        Try
            ' Upload records to temp table.
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Create and execute merge command.
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' ProcessMerge writes new keys and row versions back into the array elements,
                ' which are the same objects the caller holds in its list.
                chSummary = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)
            End Using

        Finally
            ' Drop temp table.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Update flags.
        For Each tbTable In atRecords
            ' Reached only after the MERGE and the drop have succeeded; every record passed in is
            ' marked clean, including matched rows that the MERGE skipped because nothing had
            ' changed.
            tbTable.m_blnIsNew = False
            tbTable.m_blnIsDirty = False
        Next

        ' Return results.
        Return chSummary
    End Function

    '''
    ''' Method used to delete multiple records from the database.
    '''
    Private Shared Function BulkDelete(ByVal atRecords As DbInventory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
        ' Create temp source table.
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        ' Holds the server's affected-row count from the joined DELETE; it is returned only when
        ' the Try block completes.
        Dim intDeleted As Integer

        ' The Finally drops #Source even when the bulk copy or the delete fails, so a later bulk
        ' call on the same connection can create #Source again.
        Try
            ' Create table for passing identity values.
            Using dtKeys As DataTable = CreateBulkDeleteTable()

                ' Add records.
                For Each atRecord In atRecords
                    ' One key row per record; duplicate keys are allowed in #Source because it has
                    ' no primary key.
                    Dim drRow As DataRow = dtKeys.NewRow
                    ' SetRowDelete fills only column 0, the InventoryID, which is the only column
                    ' in both CreateBulkDeleteTable and the delete version of #Source.
                    atRecord.SetRowDelete(drRow)
                    dtKeys.Rows.Add(drRow)
                Next

                ' Load key data.
                Using bcCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    ' Set properties.
                    bcCopy.DestinationTableName = "#Source"

                    ' Set column mappings.
                    For Each dcCol As DataColumn In dtKeys.Columns
                        ' Columns are mapped by name, so the DataTable column names must match the
                        ' #Source column names exactly.
                        bcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                    Next

                    ' Write data.
                    bcCopy.WriteToServer(dtKeys)

                End Using

            End Using

            ' Create and execute delete command.
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The joined DELETE removes each matching target row once, so a key listed twice
                ' still counts as one deleted row, and keys with no row add nothing to the count.
                intDeleted = scCommand.ExecuteNonQuery
            End Using

        Finally
            ' Drop temp table.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Return results.
        Return intDeleted
    End Function

    '''
    ''' Method used to process merge.
    '''
    Private Shared Function ProcessMerge(ByVal atRecords As DbInventory(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        ' The three counters start at zero and are raised once per OUTPUT row according to its
        ' $action text.
        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer

        ' Execute and read output.
        Using drReader As SqlDataReader = scMerge.ExecuteReader

            ' The Finally closes the reader even when an index lookup or a cast throws partway
            ' through the rows.
            Try
                ' Loop through changes.
                While drReader.Read

                    ' Update record with new identity and version.
                    If Not drReader.IsDBNull(3) Then
                        ' Column 3 is the #Source identity, which starts at 0 and rises by one per
                        ' uploaded row; here it is used as the position in atRecords, so the
                        ' fourth uploaded record (index 3) gets its own key back. Rows removed by
                        ' WHEN NOT MATCHED BY SOURCE have no source side, so their index is null
                        ' and they are skipped.
                        With atRecords(CType(drReader.Item(3), Integer))
                            ' For an inserted row this is the new identity; for an updated row it
                            ' reassigns the same key, and the setter then raises no event.
                            .InventoryID = CLng(drReader.Item(0))
                            ' The version setter marks the record dirty; BulkMerge and
                            ' BulkMergeAsync clear that flag once the reader is done.
                            .InventoryRowVersion = GetRowVersion(CType(drReader.Item(1), Byte()))
                        End With
                    End If

                    ' Determine change action.
                    Select Case CStr(drReader.Item(2)).ToLowerInvariant
                        ' $action yields INSERT, UPDATE or DELETE in upper case, and ToLowerInvariant
                        ' normalises it before the comparison.
                        Case "insert" : intInserted += 1
                        ' The WHEN MATCHED branch fires only when some column differs, so a record
                        ' sent unchanged gives no OUTPUT row and is not counted as updated.
                        Case "update" : intUpdated += 1
                        ' Deletes appear only when Sync passes delete as True; these are table
                        ' rows that were not in the list, so no record is updated for them.
                        Case "delete" : intDeleted += 1
                    End Select
                End While
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' Return results.
        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    '''
    ''' Method used to upload records to the temp table.
    '''
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbInventory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Create table for passing in parent records.
        Using dtRecords As DataTable = CreateBulkMergeTable()

            ' Load parent records.
            For intRecord As Integer = 0 To atRecords.Length - 1
                ' Create row.
                Dim drRow As DataRow = dtRecords.NewRow
                ' Rows are added in array order, which is the order in which #Source assigns
                ' __RecordIndex__ during the bulk copy, and ProcessMerge uses that index to find
                ' the record again.
                atRecords(intRecord).SetRowMerge(drRow)
                ' NewRow only creates a detached row with the table's schema; Rows.Add is what
                ' makes it part of the data written to the server.
                dtRecords.Rows.Add(drRow)
            Next

            ' Load parent data.
            Using bcCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                ' Set properties.
                bcCopy.DestinationTableName = "#Source"

                ' Set column mappings.
                For Each dcCol As DataColumn In dtRecords.Columns
                    ' Mapping by name leaves __RecordIndex__ unmapped, and without the
                    ' KeepIdentity option the server generates its values.
                    bcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                Next

                ' Write data.
                bcCopy.WriteToServer(dtRecords)

            End Using

        End Using
    End Sub

#End Region

#Region "Utility Methods"

    '''
    ''' Method to create merge source temp table.
    '''
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Create command.
        Const strSQL As String = "CREATE TABLE [#Source] ([InventoryID] BIGINT, [InventoryMinStockQty] INT, " & _
                    "[InventoryMaxStockQty] INT, [InventoryReorderStockQty] INT, [InventoryPackedQty] INT, " & _
                    "[InventoryInStockQty] INT, [AssetID] DECIMAL(29,9), [InventoryUnit] VARCHAR(MAX), " & _
                    "[InventoryCost] DECIMAL(29,9), [LocationID] DECIMAL(29,9), [DepartmentID] DECIMAL(29,9), " & _
                    "[InventorySync] NVARCHAR(MAX), [InventoryGuid] UNIQUEIDENTIFIER, " & _
                    "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' The timeout is applied as CommandTimeout, which SqlClient counts in seconds.
            ' Creating #Source a second time on the same connection without dropping it fails,
            ' which is why the bulk methods drop it in a Finally.
            scCommand.CommandTimeout = SQLTIMEOUT
            ' The temp table exists only for this connection's session, so other connections
            ' cannot see it or collide with it under the same name.
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    '''
    ''' Method to create merge source temp table.
    '''
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Create command.
        Const strSQL As String = "CREATE TABLE [#Source] ([InventoryID] BIGINT)"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' The delete variant of #Source holds only the key column, matching the single column
            ' of CreateBulkDeleteTable.
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    '''
    ''' Method to drop merge source table.
    '''
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Create command.
        Const strSQL As String = "DROP TABLE [#Source]"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' DROP TABLE fails if #Source does not exist, so it is called only after a successful
            ' create.
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

#End Region

#Region "Bulk Data Table Creation"

    '''
    ''' Method to generate merge data table.
    '''
    Private Shared Function CreateBulkMergeTable() As DataTable
        ' The DataTable name is only a label; the bulk copy target comes from
        ' DestinationTableName, which is set to #Source.
        Dim dtTable As New DataTable("iInventory")
        ' Column names must match the #Source columns for the by-name mappings. __RecordIndex__ is
        ' absent so that the server fills it in.
        dtTable.Columns.Add("InventoryID", GetType(Long))
        dtTable.Columns.Add("InventoryMinStockQty", GetType(Integer))
        dtTable.Columns.Add("InventoryMaxStockQty", GetType(Integer))
        dtTable.Columns.Add("InventoryReorderStockQty", GetType(Integer))
        dtTable.Columns.Add("InventoryPackedQty", GetType(Integer))
        dtTable.Columns.Add("InventoryInStockQty", GetType(Integer))
        ' AssetID, LocationID and DepartmentID are typed Long here, and SqlBulkCopy converts them
        ' into the DECIMAL(29,9) columns of #Source.
        dtTable.Columns.Add("AssetID", GetType(Long))
        dtTable.Columns.Add("InventoryUnit", GetType(String))
        dtTable.Columns.Add("InventoryCost", GetType(Decimal))
        dtTable.Columns.Add("LocationID", GetType(Long))
        dtTable.Columns.Add("DepartmentID", GetType(Long))
        ' A String column accepts DBNull, which SetRowMerge stores for a null sync value.
        dtTable.Columns.Add("InventorySync", GetType(String))
        dtTable.Columns.Add("InventoryGuid", GetType(Guid))
        Return dtTable
    End Function

    '''
    ''' Method to generate delete data table.
    '''
    Private Shared Function CreateBulkDeleteTable() As DataTable
        ' Only the key column is needed, since CreateBulkDelete joins on InventoryID alone.
        Dim dtTable As New DataTable("iInventory")
        dtTable.Columns.Add("InventoryID", GetType(Long))
        Return dtTable
    End Function

#End Region

#Region "Create Methods"

    '''
    ''' Method used to load record from command.
    '''
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbInventory
        ' Stays Nothing when the query returns no rows, which is how LoadByID and LoadByGuid
        ' report a missing record.
        Dim rsRecord As DbInventory = Nothing

        ' Execute reader.
        Using drReader As SqlDataReader = scCommand.ExecuteReader

            ' Only the first row is read; any further rows the command returns are ignored.
            Try
                ' Load record.
                If drReader.Read Then rsRecord = New DbInventory(drReader)
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' The reader is already closed here; the DbInventory constructor copied every value it
        ' needed while the row was current.
        Return rsRecord
    End Function

    '''
    ''' Method used to load records from command.
    '''
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbInventory)
        ' Create return list.
        Dim lstRecords As New List(Of DbInventory)

        ' Execute reader.
        Using drReader As SqlDataReader = scCommand.ExecuteReader

            ' The Finally closes the reader even when a row fails to convert in the constructor,
            ' and the exception then propagates with no partial list returned.
            Try
                ' Load records.
                While drReader.Read
                    ' Each row becomes a separate object marked existing and clean; an empty
                    ' result gives an empty list, not Nothing.
                    lstRecords.Add(New DbInventory(drReader))
                End While
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' Return records.
        Return lstRecords
    End Function

    '''
    ''' Method used to create a parameter.
    '''
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        ' The object initializer sets Value after the name and type constructor; a Nothing value
        ' would count as not supplied when the command runs.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    '''
    ''' Method to create select command.
    '''
    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Create command.
        Dim strSQL As String = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], " & _
                "[InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], " & _
                "[InventoryCost], [LocationID], [DepartmentID], [InventorySync], [InventoryGuid], [InventoryRowVersion]" & vbCrLf & _
                "FROM [iInventory]"

        ' Add where.
        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then strSQL &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"

        ' Add order by.
        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then strSQL &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)

        ' Create command.
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        ' Each where string is raw SQL placed in parentheses and joined with AND; for example
        ' {"[A] = @A", "[B] = @B"} becomes WHERE ([A] = @A) AND ([B] = @B) on two lines. Values
        ' must come in through aspParams, not be pasted into the text.
        scCommand.CommandTimeout = SQLTIMEOUT
        ' AddRange attaches the caller's SqlParameter objects themselves; a SqlParameter already
        ' held by another command's collection makes this call throw.
        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then scCommand.Parameters.AddRange(aspParams)

        ' Return command.
        Return scCommand
    End Function

    '''
    ''' Method to create insert command.
    '''
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Create command.
        Const strSQL As String = "DECLARE @Output TABLE([InventoryID] BIGINT, " & _
                        "[InventoryRowVersion] VARBINARY(8));" & vbCrLf & _
                        "INSERT INTO [iInventory] ([InventoryMinStockQty], [InventoryMaxStockQty], " & _
                        "[InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], " & _
                        "[AssetID], [InventoryUnit], " & _
                        "[InventoryCost], [LocationID], [DepartmentID], [InventorySync], [InventoryGuid])" & vbCrLf & _
                        "OUTPUT INSERTED.[InventoryID], INSERTED.[InventoryRowVersion] INTO @Output" & vbCrLf & _
                        "VALUES (@InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, " & _
                        "@InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, " & _
                        "@InventoryCost, @LocationID, @DepartmentID, @InventorySync, @InventoryGuid);" & vbCrLf & _
                        "SELECT * FROM @Output"


        ' Create command.
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        ' The Add order sets the indexes that SetParamsInsert writes to, so a new parameter must
        ' be added in the same position in both places.
        scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int)
        ' Declared as Decimal although the property holds a Long; SqlClient converts the value
        ' when the command runs.
        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal)
        ' No size is given, so SqlClient infers it from the value; a null value goes through as
        ' DBNull.
        scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar)
        scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal)
        scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal)
        scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal)
        ' InventorySync uses NVarChar and InventoryUnit uses VarChar, matching the NVARCHAR(MAX)
        ' and VARCHAR(MAX) columns of the merge temp table.
        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@InventoryGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function

    '''
    ''' Method to create update command.
    '''
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Create command.
        Const strSQL As String = "DECLARE @Output TABLE([InventoryRowVersion] VARBINARY(8));" & vbCrLf & _
                        "UPDATE [iInventory]" & vbCrLf & _
                        "SET [InventoryMinStockQty] = @InventoryMinStockQty, [InventoryMaxStockQty] = @InventoryMaxStockQty, " & _
                        "[InventoryReorderStockQty] = @InventoryReorderStockQty, [InventoryPackedQty] = @InventoryPackedQty, " & _
                        "[InventoryInStockQty] = @InventoryInStockQty, " & _
                        "[AssetID] = @AssetID, [InventoryUnit] = @InventoryUnit, " & _
                        "[InventoryCost] = @InventoryCost, [LocationID] = @LocationID, " & _
                        "[DepartmentID] = @DepartmentID, [InventorySync] = @InventorySync, [InventoryGuid] = @InventoryGuid" & vbCrLf & _
                        "OUTPUT INSERTED.[InventoryRowVersion] INTO @Output" & vbCrLf & _
                        "WHERE [InventoryID] = @InventoryID;" & vbCrLf & _
                        "SELECT * FROM @Output"

        ' Create command.
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        ' @InventoryID comes first, which is why SetParamsUpdate sets the key at index 0 and
        ' shifts each other value by one.
        scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int)
        scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int)
        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal)
        scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar)
        scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal)
        scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal)
        scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal)
        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@InventoryGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function

    '''
    ''' Method to create delete command.
    '''
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Create command.
        Const strSQL As String = "DELETE FROM [iInventory]" & vbCrLf & _
                        "WHERE [InventoryID] = @InventoryID"

        ' Create command.
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        ' The key is the only parameter; it is filled by SetParamsDelete, and a key matching no
        ' row deletes nothing without an error.
        scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt)
        Return scCommand
    End Function

    '''
    ''' Method to create bulk merge command.
    '''
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Create command.
        Dim strSQL As String = "DECLARE @Output TABLE([InventoryID] BIGINT, " & _
                    "[InventoryRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
                    "MERGE INTO [iInventory] AS d" & vbCrLf & _
                    "USING [#Source] AS s" & vbCrLf & _
                    "ON (d.[InventoryID] = s.[InventoryID])" & vbCrLf

        ' Add partition filter.
        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Each partition field adds an equality between target and source to the ON clause;
            ' for example {"LocationID"} adds AND (d.[LocationID] = s.[LocationID]). BulkMerge and
            ' BulkMergeAsync pass Nothing, so this branch is skipped for them.
            strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf
        End If

        ' Add insert logic.
        If blnInsert Then
            ' InventoryID is left out of the insert column list so that the server generates the
            ' key, which comes back through OUTPUT INSERTED.[InventoryID].
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strSQL &= "    THEN INSERT ([InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], " & _
                "[InventoryPackedQty], [InventoryInStockQty], " & _
                "[AssetID], [InventoryUnit], " & _
                "[InventoryCost], [LocationID], [DepartmentID], [InventorySync], [InventoryGuid])" & vbCrLf
            strSQL &= "    VALUES (s.[InventoryMinStockQty], s.[InventoryMaxStockQty], s.[InventoryReorderStockQty], " & _
                "s.[InventoryPackedQty], s.[InventoryInStockQty], " & _
                "s.[AssetID], s.[InventoryUnit], " & _
                "s.[InventoryCost], s.[LocationID], s.[DepartmentID], s.[InventorySync], s.[InventoryGuid])" & vbCrLf
        End If

        ' Add delete logic.
        If blnDelete Then
            ' With partition fields, only target rows whose partition columns equal same-named @
            ' parameters are deleted; those parameters have to be present on the command when it
            ' runs.
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf
            Else
                ' With no partition filter, every target row that has no matching InventoryID in
                ' #Source is deleted.
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            ' Deleted rows still produce OUTPUT rows, but with null INSERTED columns and a null
            ' s.[__RecordIndex__].
            strSQL &= "    THEN DELETE" & vbCrLf
        End If

        ' Add update logic.
        If blnUpdate Then
            ' A matched row counts as changed when any column differs, with two NULLs treated as
            ' equal: d = 5 and s = NULL makes both inner tests false, so NOT gives true and the
            ' row updates. COLLATE DATABASE_DEFAULT on the text columns avoids a collation
            ' conflict between the tempdb temp table and the target table.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[InventoryMinStockQty] IS NOT NULL AND s.[InventoryMinStockQty] IS NOT NULL AND d.[InventoryMinStockQty] = s.[InventoryMinStockQty]) OR (d.[InventoryMinStockQty] IS NULL AND s.[InventoryMinStockQty] IS NULL))) OR (NOT ((d.[InventoryMaxStockQty] IS NOT NULL AND s.[InventoryMaxStockQty] IS NOT NULL AND d.[InventoryMaxStockQty] = s.[InventoryMaxStockQty]) OR (d.[InventoryMaxStockQty] IS NULL AND s.[InventoryMaxStockQty] IS NULL))) OR (NOT ((d.[InventoryReorderStockQty] IS NOT NULL AND s.[InventoryReorderStockQty] IS NOT NULL AND d.[InventoryReorderStockQty] = s.[InventoryReorderStockQty]) OR (d.[InventoryReorderStockQty] IS NULL AND s.[InventoryReorderStockQty] IS NULL))) OR (NOT ((d.[InventoryPackedQty] IS NOT NULL AND s.[InventoryPackedQty] IS NOT NULL AND d.[InventoryPackedQty] = s.[InventoryPackedQty]) OR (d.[InventoryPackedQty] IS NULL AND s.[InventoryPackedQty] IS NULL))) OR " & _
                "(NOT ((d.[InventoryInStockQty] IS NOT NULL AND s.[InventoryInStockQty] IS NOT NULL AND d.[InventoryInStockQty] = s.[InventoryInStockQty]) OR (d.[InventoryInStockQty] IS NULL AND s.[InventoryInStockQty] IS NULL))) OR " & _
                "(NOT ((d.[AssetID] IS NOT NULL AND s.[AssetID] IS NOT NULL AND d.[AssetID] = s.[AssetID]) OR (d.[AssetID] IS NULL AND s.[AssetID] IS NULL))) OR " & _
                "(NOT ((d.[InventoryUnit] IS NOT NULL AND s.[InventoryUnit] IS NOT NULL AND d.[InventoryUnit] COLLATE DATABASE_DEFAULT = s.[InventoryUnit] COLLATE DATABASE_DEFAULT) OR (d.[InventoryUnit] IS NULL AND s.[InventoryUnit] IS NULL))) OR " & _
                "(NOT ((d.[InventoryCost] IS NOT NULL AND s.[InventoryCost] IS NOT NULL AND d.[InventoryCost] = s.[InventoryCost]) OR (d.[InventoryCost] IS NULL AND s.[InventoryCost] IS NULL))) OR " & _
                "(NOT ((d.[LocationID] IS NOT NULL AND s.[LocationID] IS NOT NULL AND d.[LocationID] = s.[LocationID]) OR (d.[LocationID] IS NULL AND s.[LocationID] IS NULL))) OR " & _
                "(NOT ((d.[DepartmentID] IS NOT NULL AND s.[DepartmentID] IS NOT NULL AND d.[DepartmentID] = s.[DepartmentID]) OR (d.[DepartmentID] IS NULL AND s.[DepartmentID] IS NULL))) OR " & _
                "(NOT ((d.[InventorySync] IS NOT NULL AND s.[InventorySync] IS NOT NULL AND d.[InventorySync] COLLATE DATABASE_DEFAULT = s.[InventorySync] COLLATE DATABASE_DEFAULT) OR (d.[InventorySync] IS NULL AND s.[InventorySync] IS NULL))) OR " & _
                "(NOT ((d.[InventoryGuid] IS NOT NULL AND s.[InventoryGuid] IS NOT NULL AND d.[InventoryGuid] = s.[InventoryGuid]) OR (d.[InventoryGuid] IS NULL AND s.[InventoryGuid] IS NULL))))" & vbCrLf

            ' Every column except the key is overwritten from the source, so a record sent with a
            ' stale value replaces whatever is now stored.
            strSQL &= "    THEN UPDATE SET d.[InventoryMinStockQty] = s.[InventoryMinStockQty], d.[InventoryMaxStockQty] = s.[InventoryMaxStockQty], " & _
                "d.[InventoryReorderStockQty] = s.[InventoryReorderStockQty], d.[InventoryPackedQty] = s.[InventoryPackedQty], " & _
                "d.[InventoryInStockQty] = s.[InventoryInStockQty], " & _
                "d.[AssetID] = s.[AssetID], d.[InventoryUnit] = s.[InventoryUnit], " & _
                "d.[InventoryCost] = s.[InventoryCost], d.[LocationID] = s.[LocationID], " & _
                "d.[DepartmentID] = s.[DepartmentID], d.[InventorySync] = s.[InventorySync], d.[InventoryGuid] = s.[InventoryGuid]" & vbCrLf
        End If

        ' Add output.
        strSQL &= "OUTPUT INSERTED.[InventoryID], INSERTED.[InventoryRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        ' The OUTPUT goes into @Output and this final SELECT returns it, so ProcessMerge reads
        ' columns 0 to 3 as key, version, action and record index.
        strSQL &= "SELECT * FROM @Output"

        ' Create command.
        Return New SqlCommand(strSQL, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    '''
    ''' Method to create bulk delete command.
    '''
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        ' Create command.
        Const strSQL As String = "DELETE d" & vbCrLf & _
                        "FROM [iInventory] d" & vbCrLf & _
                        "INNER JOIN [#Source] s ON d.[InventoryID] = s.[InventoryID]"

        ' Create command.
        Return New SqlCommand(strSQL, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

#End Region


    ''' <summary>
    ''' Not read or written by any of the load, save, parameter or merge code here, so its value
    ''' lives only on the object and starts as Guid.Empty.
    ''' </summary>
    Public Property AssetGuidRef As Guid = Guid.Empty

    ''' <summary>
    ''' Also untouched by the database code in this class; it defaults to False for new and loaded
    ''' records alike.
    ''' </summary>
    Public Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' The query has no ORDER BY, so if several rows share the GUID, which row LoadFromCommand
    ''' reads first is left to the server; no match returns Nothing.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidInventoryGuid As Guid, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInventory
        ' Create select command.
        Using scCommand As SqlCommand = CreateSelect(New String() {"[InventoryGuid] = @InventoryGuid"}, New SqlParameter() {CreateParam("@InventoryGuid", SqlDbType.UniqueIdentifier, gidInventoryGuid)}, Nothing, scConnection, stTransaction)

            ' Load record.
            Return LoadFromCommand(scCommand)

        End Using
    End Function

    ''' <summary>
    ''' Builds a map from each row's InventoryGuid to its InventoryID by reading the whole table in
    ''' one pass. No CommandTimeout is set, so the SqlCommand default of 30 seconds applies.
    ''' </summary>
    Public Shared Function GetDeviceToServerTranslationByGuid(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Dictionary(Of Guid, Long)
        ' Create deviceToServerGuid.
        Dim deviceToServerGuid As New Dictionary(Of Guid, Long)

        ' Create command.
        Const strSQL As String = "SELECT [InventoryID], [InventoryGuid]" & vbCrLf & _
                                  "FROM [iInventory]"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

            ' Execute reader.
            Using drReader As SqlDataReader = scCommand.ExecuteReader
                ' The Finally closes the reader even when a cast fails, for example on a null
                ' GUID, and the exception then propagates.
                Try
                    ' Return deviceToServerGuid.
                    While drReader.Read
                        ' Assigning through the indexer replaces an existing entry, so a GUID that
                        ' appears twice keeps the ID of the last row read instead of throwing as
                        ' Add would.
                        deviceToServerGuid.Item(CType(drReader.Item(1), Guid)) = CLng(drReader.Item(0))
                    End While
                Finally
                    ' Close reader.
                    drReader.Close()
                End Try
            End Using
        End Using
        ' An empty table gives an empty dictionary, never Nothing.
        Return deviceToServerGuid
    End Function

#Region "Async Methods"

    '''
    ''' Method used to load record from command.
    '''
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbInventory)
        ' Stays Nothing when ReadAsync finds no row, matching LoadFromCommand.
        Dim rsRecord As DbInventory = Nothing

        ' Execute reader.
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

            ' The reader is closed in Finally even if the await or the constructor throws.
            Try
                ' Load record.
                If Await drReader.ReadAsync Then rsRecord = New DbInventory(drReader)
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' The returned task completes with the loaded record or with Nothing.
        Return rsRecord
    End Function

    '''
    ''' Method used to load records from command.
    '''
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbInventory))
        ' Create return list.
        Dim lstRecords As New List(Of DbInventory)

        ' Execute reader.
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

            ' Same close-in-Finally pattern as LoadFromCommandList, applied across awaited reads.
            Try
                ' Load records.
                While Await drReader.ReadAsync
                    ' The constructor reads the current row synchronously from buffered values
                    ' after ReadAsync has advanced to it.
                    lstRecords.Add(New DbInventory(drReader))
                End While
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' Return records.
        Return lstRecords
    End Function

    '''
    ''' Method used to load all records from the table.
    '''
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbInventory))
        ' Create select command.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            ' Load records.
            Return Await LoadFromCommandListAsync(scCommand)

        End Using
    End Function

    '''
    ''' Method used to load record using primary key.
    '''
    Public Shared Async Function LoadByIDAsync(ByVal lngInventoryID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbInventory)
        ' Create select command.
        Using scCommand As SqlCommand = CreateSelect(New String() {"[InventoryID] = @InventoryID"}, New SqlParameter() {CreateParam("@InventoryID", SqlDbType.BigInt, lngInventoryID)}, Nothing, scConnection, stTransaction)

            ' Load record.
            Return Await LoadFromCommandAsync(scCommand)

        End Using
    End Function

    '''
    ''' Method to save record.
    '''
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        ' Same choice as Save: new means INSERT, dirty means UPDATE, and otherwise nothing is sent
        ' to the server.
        If m_blnIsNew Then

            ' Create command.
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                ' Add params.
                SetParamsInsert(scCommand)

                ' Execute command.
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

                    ' Try to read first record.
                    Try
                        ' Only the first OUTPUT row is read; it carries the generated key and row
                        ' version.
                        If Await drReader.ReadAsync Then

                            ' Set values.
                            InventoryID = CLng(drReader.Item(0))
                            ' Setting the version marks the record dirty, so the flag resets below
                            ' must come after this line.
                            InventoryRowVersion = GetRowVersion(CType(drReader.Item(1), Byte()))
                        End If
                    Finally
                        ' Close reader.
                        drReader.Close()
                    End Try
                End Using

                ' Update flags.
                m_blnIsNew = False
                ' Cleared even when no row was read, in which case the key stays 0.
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            ' Create command.
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                ' Add params.
                SetParamsUpdate(scCommand)

                ' Execute command.
                InventoryRowVersion = GetRowVersion(CType(Await scCommand.ExecuteScalarAsync, Byte()))

                ' Update flags.
                m_blnIsNew = False
                ' Reached only after the awaited scalar converted into a row version; a missing
                ' key leaves the scalar as Nothing, GetRowVersion throws, and the record stays
                ' dirty.
                m_blnIsDirty = False

            End Using
        End If
    End Function

    '''
    ''' Method to delete record.
    '''
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        ' Check state.
        If Not m_blnIsNew Then

            ' Create command.
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                ' Add params.
                SetParamsDelete(scCommand)

                ' Execute command.
                Await scCommand.ExecuteNonQueryAsync()

            End Using
        End If
    End Function

    '''
    ''' Method to save multiple records.
    '''
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' Create list of dirty records.
        Dim lnlDirty As New LinkedList(Of DbInventory)
        ' Same filter as the sync Save: only new or dirty records go to the merge.
        For Each dbTable In lstRecords
            If dbTable.m_blnIsNew OrElse dbTable.m_blnIsDirty Then lnlDirty.AddLast(dbTable)
        Next

        ' Insert and update only, so table rows missing from the list survive.
        Return Await BulkMergeAsync(lnlDirty.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    '''
    ''' Method to synchronize multiple records.
    '''
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' Delete is on with no partition filter, so any table row not in the list is removed; an
        ' empty list empties the table.
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    '''
    ''' Method to delete multiple records.
    '''
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbInventory), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        ' Passes every record's key, including 0 for records never saved.
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    '''
    ''' Method used to merge multiple records into the database.
    '''
    Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbInventory(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        ' Create temp source table.
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        ' Assigned only by the awaited ProcessMergeAsync inside the Try block.
        Dim chSummary As Changes

        ' Inside this block the upload and the drop run synchronously, through WriteToServer and
        ' DropSourceTempTable; only the temp-table create and the merge read are awaited.
        Try
            ' Upload records to temp table.
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Create and execute merge command.
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' ProcessMergeAsync writes keys and row versions back into the same record objects
                ' by their __RecordIndex__ positions.
                chSummary = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)
            End Using

        Finally
            ' Drop temp table.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Update flags.
        For Each tbTable In atRecords
            ' Runs only after a successful merge and drop, and clears both flags on every record
            ' passed in.
            tbTable.m_blnIsNew = False
            ' Clearing dirty here also undoes the dirty flag set by the row version assignments in
            ' ProcessMergeAsync.
            tbTable.m_blnIsDirty = False
        Next

        ' Return results.
        Return chSummary
    End Function

    '''
    ''' Method used to delete multiple records from the database.
    '''
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbInventory(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
        ' Create temp source table.
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        ' Holds the awaited affected-row count; it is returned only when no step throws.
        Dim intDeleted As Integer

        ' The synchronous drop in Finally removes #Source whether the copy or the delete succeeds
        ' or fails.
        Try
            ' Create table for passing identity values.
            Using dtKeys As DataTable = CreateBulkDeleteTable()

                ' Add records.
                For Each atRecord In atRecords
                    ' Builds one single-column key row per record, in the same way as BulkDelete.
                    Dim drRow As DataRow = dtKeys.NewRow
                    ' Only the InventoryID is copied, so the other fields of each record play no
                    ' part in the delete.
                    atRecord.SetRowDelete(drRow)
                    ' Duplicate keys are kept, and the joined DELETE still removes each target row
                    ' once.
                    dtKeys.Rows.Add(drRow)
                Next

                ' Load key data.
                Using bcCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    ' Set properties.
                    bcCopy.DestinationTableName = "#Source"

                    ' Set column mappings.
                    For Each dcCol As DataColumn In dtKeys.Columns
                        ' The by-name mapping needs the DataTable column name InventoryID to match
                        ' the #Source column.
                        bcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                    Next

                    ' Write data.
                    bcCopy.WriteToServer(dtKeys)

                End Using

            End Using

            ' Create and execute delete command.
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The count comes from the joined DELETE and counts target rows, not uploaded
                ' keys.
                intDeleted = Await scCommand.ExecuteNonQueryAsync
            End Using

        Finally
            ' Drop temp table.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Return results.
        Return intDeleted
    End Function

    '''
    ''' Method used to process merge.
    '''
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbInventory(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        ' The counters start at zero and are raised per OUTPUT row as in ProcessMerge.
        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer

        ' Execute and read output.
        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync

            ' The Finally closes the reader even when an awaited read or a cast throws.
            Try
                ' Loop through changes.
                While Await drReader.ReadAsync

                    ' Update record with new identity and version.
                    If Not drReader.IsDBNull(3) Then
                        ' The source identity index points back into atRecords; rows deleted as
                        ' not matched by source carry a null index and are skipped.
                        With atRecords(CType(drReader.Item(3), Integer))
                            ' For inserts this sets the new identity; for updates it assigns the
                            ' same key again, which raises no event.
                            .InventoryID = CLng(drReader.Item(0))
                            ' The version setter marks the record dirty until BulkMergeAsync
                            ' resets the flags.
                            .InventoryRowVersion = GetRowVersion(CType(drReader.Item(1), Byte()))
                        End With
                    End If

                    ' Determine change action.
                    Select Case CStr(drReader.Item(2)).ToLowerInvariant
                        ' The $action text is upper case and is lower-cased before this
                        ' comparison, so "INSERT" matches here.
                        Case "insert" : intInserted += 1
                        ' Only matched rows whose columns actually differed appear, so unchanged
                        ' records are not counted.
                        Case "update" : intUpdated += 1
                        ' Deletes occur only when delete is enabled, as with SyncAsync.
                        Case "delete" : intDeleted += 1
                    End Select
                End While
            Finally
                ' Close reader.
                drReader.Close()
            End Try
        End Using

        ' Return results.
        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    '''
    ''' Method to create merge source temp table.
    '''
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        ' Create command.
        Const strSQL As String = "CREATE TABLE [#Source] ([InventoryID] BIGINT, [InventoryMinStockQty] INT, " & _
                    "[InventoryMaxStockQty] INT, [InventoryReorderStockQty] INT, [InventoryPackedQty] INT, " & _
                    "[InventoryInStockQty] INT, [AssetID] DECIMAL(29,9), [InventoryUnit] VARCHAR(MAX), " & _
                    "[InventoryCost] DECIMAL(29,9), [LocationID] DECIMAL(29,9), [DepartmentID] DECIMAL(29,9), " & _
                    "[InventorySync] NVARCHAR(MAX), [InventoryGuid] UNIQUEIDENTIFIER, " & _
                    "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' Same column layout as CreateMergeSourceTempTable, including the IDENTITY(0, 1)
            ' record index that ProcessMergeAsync relies on.
            scCommand.CommandTimeout = SQLTIMEOUT
            ' Fails if #Source already exists on this connection, so every create needs a matching
            ' drop.
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    '''
    ''' Method to create delete source temp table.
    '''
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        ' Create command.
        Const strSQL As String = "CREATE TABLE [#Source] ([InventoryID] BIGINT)"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' Holds only the key column, which is the only thing the joined delete compares.
            scCommand.CommandTimeout = SQLTIMEOUT
            ' Awaited before any rows are copied, so #Source exists by the time WriteToServer
            ' runs.
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    '''
    ''' Method to drop merge source table.
    '''
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        ' Create command.
        Const strSQL As String = "DROP TABLE [#Source]"

        ' Create command.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            ' Dropping #Source that does not exist on this connection throws, so this belongs
            ' after a successful create.
            scCommand.CommandTimeout = SQLTIMEOUT
            ' Once this completes, a later bulk call on the same connection can create #Source
            ' again.
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

#End Region

End Class
