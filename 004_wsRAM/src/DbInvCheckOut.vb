' Maps rows of the eaMobileInvCheckOut table to DbInvCheckOut objects and writes them back through
' parameterized SQL Server commands, either one record at a time or in bulk. Loads build a SELECT
' with CreateSelect and turn each reader row into an object through the protected reader
' constructor, whose column positions come from Ordinals. Each object carries a new flag and a
' dirty flag: most property setters set dirty, Save inserts when new or updates when dirty, and a
' completed save clears both. The bulk Save, Sync and Delete copy records into a session temp
' table #Source with SqlBulkCopy, run one MERGE or joined DELETE against it, and drop it in a
' Finally block, so they need an open connection with no existing #Source. The async members
' follow the same paths with awaited database calls.
Imports System.Data.SqlClient

''' <summary>
''' Holds one eaMobileInvCheckOut row plus change-tracking flags, and raises PropertyChanged so
''' bound views see edits.
''' </summary>
Public Class DbInvCheckOut

    Implements System.ComponentModel.INotifyPropertyChanged

#Region "Constants"

    ''' <summary>
    ''' Assigned as CommandTimeout to every SqlCommand this class builds; SqlCommand reads the value
    ''' in seconds.
    ''' </summary>
    Public Const SQLTIMEOUT as Integer = 30000

#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Database-generated key; it stays 0 on a new object until Save or a bulk merge writes back
    ''' the INSERTED value.
    ''' </summary>
    Private m_lngMobileInvCheckOutID As Long
    Private m_lngContactID As Long
    Private m_strMobileInvCheckOutAssetNo As String
    Private m_dMobileInvCheckOutDueDate As Date
    Private m_dMobileInvCheckOutScannedDate As Date
    Private m_decMobileInvCheckOutQty As Decimal
    Private m_strMobileInvCheckOutSite As String
    Private m_strMobileInvCheckOutLocation As String
    ''' <summary>
    ''' Second identifier, searched by LoadByGuid; the parameterless constructor leaves it as
    ''' Guid.Empty and nothing here generates one.
    ''' </summary>
    Private m_gMobileInvCheckOutGuid As Guid
    ''' <summary>
    ''' Numeric form of the table's 8-byte version column, produced by GetRowVersion; 0 when the
    ''' column was NULL or the record was never saved.
    ''' </summary>
    Private m_lngMobileInvCheckOutRowVersion As ULong
    ''' <summary>
    ''' True only for objects made by the parameterless constructor and not yet saved; it chooses
    ''' INSERT over UPDATE in Save and turns Delete into a no-op.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every data setter except the ID's; Save skips the UPDATE while it is False, and the
    ''' bulk Save leaves such records out.
    ''' </summary>
    Private m_blnIsDirty As Boolean
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

#End Region

#Region "Properties"

    Public Property MobileInvCheckOutID() As Long
        Get
            Return m_lngMobileInvCheckOutID
        End Get
        Set(ByVal lngMobileInvCheckOutID As Long)
            ' Object.Equals boxes and compares both values, so assigning the current value raises
            ' no event. Unlike the other setters this one leaves the dirty flag alone, so writing
            ' back the generated ID after an insert does not make the record look edited.
            If Not Object.Equals(m_lngMobileInvCheckOutID, lngMobileInvCheckOutID) Then
                m_lngMobileInvCheckOutID = lngMobileInvCheckOutID
                RaisePropertyChanged("MobileInvCheckOutID")
            End If
        End Set
    End Property

    Public Property ContactID() As Long
        Get
            Return m_lngContactID
        End Get
        Set(ByVal lngContactID As Long)
            If Not Object.Equals(m_lngContactID, lngContactID) Then
                m_lngContactID = lngContactID
                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutAssetNo() As String
        Get
            Return m_strMobileInvCheckOutAssetNo
        End Get
        Set(ByVal strMobileInvCheckOutAssetNo As String)
            ' Object.Equals compares strings by value and treats Nothing as equal to Nothing, so
            ' only a real change marks the record dirty.
            If Not Object.Equals(m_strMobileInvCheckOutAssetNo, strMobileInvCheckOutAssetNo) Then
                m_strMobileInvCheckOutAssetNo = strMobileInvCheckOutAssetNo
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutAssetNo")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutDueDate() As Date
        Get
            Return m_dMobileInvCheckOutDueDate
        End Get
        Set(ByVal dMobileInvCheckOutDueDate As Date)
            If Not Object.Equals(m_dMobileInvCheckOutDueDate, dMobileInvCheckOutDueDate) Then
                m_dMobileInvCheckOutDueDate = dMobileInvCheckOutDueDate
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutDueDate")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutScannedDate() As Date
        Get
            Return m_dMobileInvCheckOutScannedDate
        End Get
        Set(ByVal dMobileInvCheckOutScannedDate As Date)
            If Not Object.Equals(m_dMobileInvCheckOutScannedDate, dMobileInvCheckOutScannedDate) Then
                m_dMobileInvCheckOutScannedDate = dMobileInvCheckOutScannedDate
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutScannedDate")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutQty() As Decimal
        Get
            Return m_decMobileInvCheckOutQty
        End Get
        Set(ByVal decMobileInvCheckOutQty As Decimal)
            If Not Object.Equals(m_decMobileInvCheckOutQty, decMobileInvCheckOutQty) Then
                m_decMobileInvCheckOutQty = decMobileInvCheckOutQty
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutQty")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutSite() As String
        Get
            Return m_strMobileInvCheckOutSite
        End Get
        Set(ByVal strMobileInvCheckOutSite As String)
            If Not Object.Equals(m_strMobileInvCheckOutSite, strMobileInvCheckOutSite) Then
                m_strMobileInvCheckOutSite = strMobileInvCheckOutSite
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutSite")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutLocation() As String
        Get
            Return m_strMobileInvCheckOutLocation
        End Get
        Set(ByVal strMobileInvCheckOutLocation As String)
            If Not Object.Equals(m_strMobileInvCheckOutLocation, strMobileInvCheckOutLocation) Then
                m_strMobileInvCheckOutLocation = strMobileInvCheckOutLocation
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutLocation")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutGuid() As Guid
        Get
            Return m_gMobileInvCheckOutGuid
        End Get
        Set(ByVal gMobileInvCheckOutGuid As Guid)
            If Not Object.Equals(m_gMobileInvCheckOutGuid, gMobileInvCheckOutGuid) Then
                m_gMobileInvCheckOutGuid = gMobileInvCheckOutGuid
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutGuid")
            End If
        End Set
    End Property

    Public Property MobileInvCheckOutRowVersion() As ULong
        Get
            Return m_lngMobileInvCheckOutRowVersion
        End Get
        Private Set(ByVal lngMobileInvCheckOutRowVersion As ULong)
            If Not Object.Equals(m_lngMobileInvCheckOutRowVersion, lngMobileInvCheckOutRowVersion) Then
                m_lngMobileInvCheckOutRowVersion = lngMobileInvCheckOutRowVersion
                m_blnIsDirty = True
                RaisePropertyChanged("MobileInvCheckOutRowVersion")
            End If
        End Set
    End Property
#End Region


#Region "Constructors"

    ''' <summary>
    ''' A new, unsaved record: ID and row version stay 0 until a save assigns them.
    ''' </summary>
    Public Sub New()
        IsReadytoUpload = False
        m_blnIsNew = True

    End Sub

    ''' <summary>
    ''' Builds a record from the reader's current row, which must follow the column order of
    ''' CreateSelect as named by Ordinals. Fields are assigned directly, so no events fire and the
    ''' object starts neither new nor dirty.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        IsReadytoUpload = False
        m_lngMobileInvCheckOutID = drReader(Ordinals.MobileInvCheckOutID)
        m_lngContactID = drReader(Ordinals.ContactID)
        m_strMobileInvCheckOutAssetNo = drReader(Ordinals.MobileInvCheckOutAssetNo)
        m_dMobileInvCheckOutDueDate = drReader(Ordinals.MobileInvCheckOutDueDate)
        m_dMobileInvCheckOutScannedDate = drReader(Ordinals.MobileInvCheckOutScannedDate)
        m_decMobileInvCheckOutQty = drReader(Ordinals.MobileInvCheckOutQty)
        m_strMobileInvCheckOutSite = drReader(Ordinals.MobileInvCheckOutSite)
        m_strMobileInvCheckOutLocation = drReader(Ordinals.MobileInvCheckOutLocation)
        m_gMobileInvCheckOutGuid = drReader(Ordinals.MobileInvCheckOutGuid)
        ' A NULL version becomes Nothing, which for ULong is 0; otherwise the 8 bytes go through
        ' GetRowVersion.
        m_lngMobileInvCheckOutRowVersion = If(drReader.IsDBNull(Ordinals.MobileInvCheckOutRowVersion), Nothing, GetRowVersion(drReader(Ordinals.MobileInvCheckOutRowVersion)))

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Callers pass the property name as a string literal, so renaming a property means updating
    ''' that string too.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(strPropertyName))
    End Sub


    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngContactID
        scCommand.Parameters(1).Value = m_strMobileInvCheckOutAssetNo
        scCommand.Parameters(2).Value = m_dMobileInvCheckOutDueDate
        scCommand.Parameters(3).Value = m_dMobileInvCheckOutScannedDate
        scCommand.Parameters(4).Value = m_decMobileInvCheckOutQty
        scCommand.Parameters(5).Value = m_strMobileInvCheckOutSite
        scCommand.Parameters(6).Value = m_strMobileInvCheckOutLocation
        scCommand.Parameters(7).Value = m_gMobileInvCheckOutGuid
    End Sub


    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileInvCheckOutID
        scCommand.Parameters(1).Value = m_lngContactID
        scCommand.Parameters(2).Value = m_strMobileInvCheckOutAssetNo
        scCommand.Parameters(3).Value = m_dMobileInvCheckOutDueDate
        scCommand.Parameters(4).Value = m_dMobileInvCheckOutScannedDate
        scCommand.Parameters(5).Value = m_decMobileInvCheckOutQty
        scCommand.Parameters(6).Value = m_strMobileInvCheckOutSite
        scCommand.Parameters(7).Value = m_strMobileInvCheckOutLocation
        scCommand.Parameters(8).Value = m_gMobileInvCheckOutGuid
    End Sub


    ''' <summary>
    ''' CreateDelete has a single parameter, the key.
    ''' </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileInvCheckOutID
    End Sub


    ''' <summary>
    ''' Writes indexes 0 to 8 in the column order of CreateBulkMergeTable. A new record carries ID 0
    ''' here, so the MERGE treats it as unmatched unless the table holds a row with ID 0.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileInvCheckOutID
        drRow(1) = m_lngContactID
        drRow(2) = m_strMobileInvCheckOutAssetNo
        drRow(3) = m_dMobileInvCheckOutDueDate
        drRow(4) = m_dMobileInvCheckOutScannedDate
        drRow(5) = m_decMobileInvCheckOutQty
        drRow(6) = m_strMobileInvCheckOutSite
        drRow(7) = m_strMobileInvCheckOutLocation
        drRow(8) = m_gMobileInvCheckOutGuid
    End Sub


    ''' <summary>
    ''' Fills the one-column table from CreateBulkDeleteTable.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileInvCheckOutID
    End Sub


    ''' <summary>
    ''' Turns the 8-byte version into a number. The array holds the most significant byte first,
    ''' while BitConverter reads in machine order, least significant first on little-endian
    ''' machines; reversing first makes bytes 00 00 00 00 00 00 01 02 read as 258 (0x0102).
    ''' Array.Reverse changes the caller's array in place.
    ''' </summary>
    Private Shared Function GetRowVersion(ByVal abytInput() As Byte) As ULong
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

#End Region

#Region "Shared Methods"

    ''' <summary>
    ''' Reads every row with no filter or sort, so the order is whatever SQL Server returns; an
    ''' empty table gives an empty list.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbInvCheckOut)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function


    ''' <summary>
    ''' Returns Nothing when no row has the ID; the ID travels as a BIGINT parameter rather than as
    ''' SQL text.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngMobileInvCheckOutID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInvCheckOut
        Using scCommand As SqlCommand = CreateSelect( _
            New String() {"[MobileInvCheckOutID] = @MobileInvCheckOutID"}, _
            New SqlParameter() {CreateParam("@MobileInvCheckOutID", SqlDbType.BigInt, lngMobileInvCheckOutID)}, _
            Nothing, scConnection, stTransaction)

            Return LoadFromCommand(scCommand)
        End Using
    End Function

#End Region

#Region "Save/Delete Methods"

    ''' <summary>
    ''' Inserts a new record or updates a dirty one; a saved, unchanged record sends nothing. The
    ''' connection must be open, and a given transaction must belong to it.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                Using drReader As SqlDataReader = scCommand.ExecuteReader
                    Try
                        ' The insert's closing SELECT yields one row: the generated ID in column 0
                        ' and the version bytes in column 1.
                        If drReader.Read Then
                            ' The ID setter leaves the dirty flag alone, but the version setter on
                            ' the next line sets it, which the reset below undoes.
                            Me.MobileInvCheckOutID = drReader(0)
                            Me.MobileInvCheckOutRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                ' Reached only after the reader finishes; if ExecuteReader throws, the record
                ' stays new, so a retry inserts again.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        Else
            If m_blnIsDirty Then
                Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scCommand)
                    ' ExecuteScalar returns column 0 of the first row, here the version the UPDATE
                    ' wrote to @Output.
                    Me.MobileInvCheckOutRowVersion = GetRowVersion(scCommand.ExecuteScalar)
                    m_blnIsNew = False
                    m_blnIsDirty = False
                End Using
            End If
        End If
    End Sub


    ''' <summary>
    ''' Deletes the row by ID and does nothing for a never-saved record. The new and dirty flags are
    ''' left as they were.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub

#End Region

#Region "Bulk Save/Sync/Delete Methods"

    ''' <summary>
    ''' Counts returned by the bulk merges; Total is the sum, so 2 inserted, 3 updated and 1 deleted
    ''' give 6.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            Me.Total = intInserted + intUpdated + intDeleted
            Me.Inserted = intInserted
            Me.Updated = intUpdated
            Me.Deleted = intDeleted
        End Sub
    End Structure

    ''' <summary>
    ''' Sends only new or dirty records through one MERGE that inserts and updates but never
    ''' deletes. An empty or fully clean list still creates and drops #Source, and it returns
    ''' all-zero counts.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Dim dbRecord As DbInvCheckOut
        Dim llstChanges As New LinkedList(Of DbInvCheckOut)

        For Each dbRecord In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                llstChanges.AddLast(dbRecord)
            End If
        Next

        Return BulkMerge(llstChanges.ToArray, True, True, False, scConnection, stTransaction)
    End Function


    ''' <summary>
    ''' Makes the table mirror the list. Unmatched records are inserted and changed ones updated,
    ''' and because deletes are on with no partition fields, every table row whose ID is missing
    ''' from the list is deleted. An empty list therefore empties the whole table. All records are
    ''' sent, clean ones included.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function


    ''' <summary>
    ''' Deletes the rows whose IDs appear in the list and returns the count SQL Server reports. IDs
    ''' with no row are ignored, and record flags are not changed.
    ''' </summary>
    Public Shared Function [Delete](ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

#End Region

#Region "Bulk Save Methods"

    ''' <summary>
    ''' Runs in a fixed order: create #Source, bulk-copy the records, execute the MERGE and read its
    ''' output, then drop #Source in Finally so that a failed upload or merge still removes it.
    ''' Flags are cleared only after all of that succeeds; on an exception every record keeps its
    ''' flags.
    ''' </summary>
    Private Shared Function BulkMerge( _
            ByVal atRecords() As DbInvCheckOut, ByVal blnInsert As Boolean, _
            ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim chgReturn As Changes

        ' Created outside the Try: if creation fails there is no table, and a drop in Finally
        ' would raise a second error.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Passing Nothing for partition fields gives a MERGE whose ON clause compares IDs
            ' only.
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                chgReturn = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Every record sent is marked saved, including matched ones whose values already equalled
        ' the table and so produced no output row.
        For Each dbRecord As DbInvCheckOut In atRecords
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return chgReturn
    End Function


    ''' <summary>
    ''' Same create, upload, execute and drop sequence as BulkMerge, but with a one-column #Source
    ''' and a joined DELETE instead of a MERGE.
    ''' </summary>
    Private Shared Function BulkDelete( _
            ByVal atRecords() As DbInvCheckOut, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer

        Dim intDeleted As Integer

        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try
            Using dt As DataTable = CreateBulkDeleteTable()
                Dim drNew As DataRow
                For Each dbRecord As DbInvCheckOut In atRecords
                    drNew = dt.NewRow
                    dbRecord.SetRowDelete(drNew)
                    dt.Rows.Add(drNew)
                Next

                Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbc.DestinationTableName = "#Source"

                    ' Columns are mapped by name, so the DataTable column names must equal the
                    ' #Source column names.
                    For Each dcCol As DataColumn In dt.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                    Next

                    sbc.WriteToServer(dt)
                End Using
            End Using

            Using scMerge As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' ExecuteNonQuery returns the rows affected, which is the number deleted;
                ' duplicate IDs in the list join the same table row, which is deleted and counted
                ' once.
                intDeleted = scMerge.ExecuteNonQuery
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intDeleted
    End Function


    ''' <summary>
    ''' Reads the MERGE output: one row per inserted, updated or deleted table row, with columns ID,
    ''' version bytes, action name and source index. The index is NULL for deletes, which have no
    ''' source row, so only inserts and updates write the new ID and version back. Example: the
    ''' third uploaded record got __RecordIndex__ 2, so an output row with index 2 updates
    ''' atRecords(2).
    ''' </summary>
    Private Shared Function ProcessMerge(ByVal atRecords() As DbInvCheckOut, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader
            Try
                Do While drReader.Read
                    If Not drReader.IsDBNull(3) Then
                        ' The BIGINT index converts implicitly to an array index. The code relies
                        ' on IDENTITY(0, 1) numbering #Source rows in the order
                        ' UploadMergeRecordsToTemp added them.
                        With atRecords(drReader(3))
                            .MobileInvCheckOutID = drReader(0)
                            .MobileInvCheckOutRowVersion = GetRowVersion(drReader(1))
                        End With
                    End If

                    ' $action yields INSERT, UPDATE or DELETE; lower-casing makes the match
                    ' independent of case.
                    Select Case CStr(drReader(2)).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function


    ''' <summary>
    ''' Loads every record into a DataTable and bulk-copies it into #Source. __RecordIndex__ is not
    ''' in the DataTable and gets no mapping, which leaves its IDENTITY to number the rows from 0.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbInvCheckOut, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Using dt As DataTable = CreateBulkMergeTable()

            For Each dbRecord As DbInvCheckOut In atRecords
                Dim drNew As DataRow = dt.NewRow
                dbRecord.SetRowMerge(drNew)
                dt.Rows.Add(drNew)
            Next

            Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbc.DestinationTableName = "#Source"

                For Each dcCol As DataColumn In dt.Columns
                    sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                Next

                sbc.WriteToServer(dt)
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Creates the session-scoped #Source for merges: the data columns plus __RecordIndex__,
    ''' numbered 0, 1, 2 in insertion order. CREATE TABLE fails if #Source already exists on this
    ''' connection, so two bulk operations cannot overlap on one connection.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Const SQL As String = "CREATE TABLE [#Source] ([MobileInvCheckOutID] BIGINT, [ContactID] BIGINT, [MobileInvCheckOutAssetNo] VARCHAR(MAX), [MobileInvCheckOutDueDate] DATETIME, [MobileInvCheckOutScannedDate] DATETIME, [MobileInvCheckOutQty] DECIMAL(29,9), [MobileInvCheckOutSite] VARCHAR(MAX), [MobileInvCheckOutLocation] VARCHAR(MAX), [MobileInvCheckOutGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            cmSelect.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Key-only #Source for bulk deletes. It has the same name as the merge table, so the two
    ''' cannot coexist on a connection.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Const SQL As String = "CREATE TABLE [#Source] ([MobileInvCheckOutID] BIGINT)"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            cmSelect.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Shared cleanup for both bulk paths; without it #Source would remain on the connection for
    ''' the rest of the session.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Const SQL As String = "DROP TABLE [#Source]"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            cmSelect.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must match #Source and the indexes SetRowMerge writes. SqlBulkCopy ignores the
    ''' DataTable's own name and writes to DestinationTableName.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dt As New DataTable("eaMobileInvCheckOut")

        dt.Columns.Add("MobileInvCheckOutID", GetType(Long))
        dt.Columns.Add("ContactID", GetType(Long))
        dt.Columns.Add("MobileInvCheckOutAssetNo", GetType(String))
        dt.Columns.Add("MobileInvCheckOutDueDate", GetType(Date))
        dt.Columns.Add("MobileInvCheckOutScannedDate", GetType(Date))
        dt.Columns.Add("MobileInvCheckOutQty", GetType(Decimal))
        dt.Columns.Add("MobileInvCheckOutSite", GetType(String))
        dt.Columns.Add("MobileInvCheckOutLocation", GetType(String))
        dt.Columns.Add("MobileInvCheckOutGuid", GetType(Guid))
        Return dt
    End Function

    ''' <summary>
    ''' Single key column, named to match the delete version of #Source.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dt As New DataTable("eaMobileInvCheckOut")

        dt.Columns.Add("MobileInvCheckOutID", GetType(Long))
        Return dt
    End Function

#End Region

#Region "Shared Helper Methods"

    ''' <summary>
    ''' Builds a record from the first row only and ignores any further rows; returns Nothing when
    ''' the result is empty.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbInvCheckOut
        Dim dbRecord As DbInvCheckOut = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    dbRecord = New DbInvCheckOut(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbRecord
    End Function


    ''' <summary>
    ''' One record per row, in reader order; an empty result gives an empty list, never Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbInvCheckOut)
        Dim Output As New List(Of DbInvCheckOut)

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                Do While drReader.Read
                    Output.Add(New DbInvCheckOut(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return Output
    End Function


    ''' <summary>
    ''' Builds a typed parameter with its value already set, for the arrays passed to CreateSelect.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function


    Protected Shared Function CreateSelect( _
            ByVal astrWhere() As String, ByVal aspParams() As SqlParameter, ByVal astrSort() As String, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand


        Dim strSQL As String = "SELECT [MobileInvCheckOutID], [ContactID], [MobileInvCheckOutAssetNo], [MobileInvCheckOutDueDate], [MobileInvCheckOutScannedDate], [MobileInvCheckOutQty], [MobileInvCheckOutSite], [MobileInvCheckOutLocation], [MobileInvCheckOutGuid], [MobileInvCheckOutRowVersion]" & vbCrLf & _
                               "FROM [eaMobileInvCheckOut]"

        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then
            strSQL &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then
            strSQL &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim cmSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        cmSelect.CommandTimeout = SQLTIMEOUT
        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then cmSelect.Parameters.AddRange(aspParams)
        Return cmSelect
    End Function


    ''' <summary>
    ''' Single-row insert. OUTPUT goes INTO a table variable that a closing SELECT returns, a form
    ''' SQL Server allows even when the target table has enabled triggers; the result is one row
    ''' holding the generated ID and the version. Parameters are added in the order SetParamsInsert
    ''' fills them.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DECLARE @Output TABLE([MobileInvCheckOutID] BIGINT, [MobileInvCheckOutRowVersion] VARBINARY(8));" & vbCrLf & _
                               "INSERT INTO [eaMobileInvCheckOut] ([ContactID], [MobileInvCheckOutAssetNo], [MobileInvCheckOutDueDate], [MobileInvCheckOutScannedDate], [MobileInvCheckOutQty], [MobileInvCheckOutSite], [MobileInvCheckOutLocation], [MobileInvCheckOutGuid])" & vbCrLf & _
                               "OUTPUT INSERTED.[MobileInvCheckOutID], INSERTED.[MobileInvCheckOutRowVersion] INTO @Output" & vbCrLf & _
                               "VALUES (@ContactID, @MobileInvCheckOutAssetNo, @MobileInvCheckOutDueDate, @MobileInvCheckOutScannedDate, @MobileInvCheckOutQty, @MobileInvCheckOutSite, @MobileInvCheckOutLocation, @MobileInvCheckOutGuid);" & vbCrLf & _
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileInvCheckOutQty", SqlDbType.Decimal)
        scCommand.Parameters.Add("@MobileInvCheckOutSite", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function


    ''' <summary>
    ''' Writes every data column of the row with the given ID and returns the new version through
    ''' the same OUTPUT INTO pattern. Parameter 0 is the ID, matching SetParamsUpdate.
    ''' </summary>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DECLARE @Output TABLE([MobileInvCheckOutRowVersion] VARBINARY(8));" & vbCrLf & _
                               "UPDATE [eaMobileInvCheckOut]" & vbCrLf & _
                               "SET [ContactID] = @ContactID, [MobileInvCheckOutAssetNo] = @MobileInvCheckOutAssetNo, [MobileInvCheckOutDueDate] = @MobileInvCheckOutDueDate, [MobileInvCheckOutScannedDate] = @MobileInvCheckOutScannedDate, [MobileInvCheckOutQty] = @MobileInvCheckOutQty, [MobileInvCheckOutSite] = @MobileInvCheckOutSite, [MobileInvCheckOutLocation] = @MobileInvCheckOutLocation, [MobileInvCheckOutGuid] = @MobileInvCheckOutGuid" & vbCrLf & _
                               "OUTPUT INSERTED.[MobileInvCheckOutRowVersion] INTO @Output" & vbCrLf & _
                               "WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID;" & vbCrLf & _
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@MobileInvCheckOutID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@MobileInvCheckOutAssetNo", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutDueDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileInvCheckOutScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileInvCheckOutQty", SqlDbType.Decimal)
        scCommand.Parameters.Add("@MobileInvCheckOutSite", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutLocation", SqlDbType.VarChar)
        scCommand.Parameters.Add("@MobileInvCheckOutGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function


    ''' <summary>
    ''' Deletes by key; an ID that no longer exists affects zero rows without raising an error.
    ''' </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DELETE FROM [eaMobileInvCheckOut]" & vbCrLf & _
                               "WHERE [MobileInvCheckOutID] = @MobileInvCheckOutID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@MobileInvCheckOutID", SqlDbType.BigInt)
        Return scCommand
    End Function


    ''' <summary>
    ''' Builds a MERGE from #Source into the table, adding each WHEN clause only when its flag is
    ''' set. Rows match on ID, and optionally also on each partition field. Each OUTPUT row carries
    ''' s.[__RecordIndex__] so ProcessMerge can find its source record; the command has no
    ''' parameters of its own.
    ''' </summary>
    Private Shared Function CreateBulkMerge( _
            ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
            ByVal astrPartitionFields() As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String = "DECLARE @Output TABLE([MobileInvCheckOutID] BIGINT, [MobileInvCheckOutRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
                               "MERGE INTO [eaMobileInvCheckOut] AS d" & vbCrLf & _
                               "USING [#Source] AS s" & vbCrLf & _
                               "ON (d.[MobileInvCheckOutID] = s.[MobileInvCheckOutID])" & vbCrLf

        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Example: partition fields {"ContactID"} append AND (d.[ContactID] = s.[ContactID])
            ' to the match condition.
            strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf
        End If

        ' Unmatched source rows are inserted without the ID column, so the database generates the
        ' key.
        If blnInsert Then
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strSQL &= "    THEN INSERT ([ContactID], [MobileInvCheckOutAssetNo], [MobileInvCheckOutDueDate], [MobileInvCheckOutScannedDate], [MobileInvCheckOutQty], [MobileInvCheckOutSite], [MobileInvCheckOutLocation], [MobileInvCheckOutGuid])" & vbCrLf
            strSQL &= "    VALUES (s.[ContactID], s.[MobileInvCheckOutAssetNo], s.[MobileInvCheckOutDueDate], s.[MobileInvCheckOutScannedDate], s.[MobileInvCheckOutQty], s.[MobileInvCheckOutSite], s.[MobileInvCheckOutLocation], s.[MobileInvCheckOutGuid])" & vbCrLf
        End If

        ' Table rows missing from #Source are deleted. With partition fields the delete is limited
        ' to rows whose fields equal parameters of the same name, such as d.[ContactID] =
        ' @ContactID; this method adds no such parameters, so a caller that passes partition
        ' fields with delete on must add them.
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf
            Else
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If

            strSQL &= "    THEN DELETE" & vbCrLf
        End If

        If blnUpdate Then
            ' A matched row is updated only when some column differs, so unchanged records produce
            ' no output row and are not counted. Each comparison is NULL-safe: values are equal
            ' when both are non-NULL and equal or both are NULL, so NULL against a value counts as
            ' a change. String columns compare under COLLATE DATABASE_DEFAULT because #Source
            ' lives in tempdb, which can have a different collation; whether case matters then
            ' depends on the database collation.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))) OR (NOT ((d.[MobileInvCheckOutAssetNo] IS NOT NULL AND s.[MobileInvCheckOutAssetNo] IS NOT NULL AND d.[MobileInvCheckOutAssetNo] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckOutAssetNo] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckOutAssetNo] IS NULL AND s.[MobileInvCheckOutAssetNo] IS NULL))) OR (NOT ((d.[MobileInvCheckOutDueDate] IS NOT NULL AND s.[MobileInvCheckOutDueDate] IS NOT NULL AND d.[MobileInvCheckOutDueDate] = s.[MobileInvCheckOutDueDate]) OR (d.[MobileInvCheckOutDueDate] IS NULL AND s.[MobileInvCheckOutDueDate] IS NULL))) OR (NOT ((d.[MobileInvCheckOutScannedDate] IS NOT NULL AND s.[MobileInvCheckOutScannedDate] IS NOT NULL AND d.[MobileInvCheckOutScannedDate] = s.[MobileInvCheckOutScannedDate]) OR (d.[MobileInvCheckOutScannedDate] IS NULL AND s.[MobileInvCheckOutScannedDate] IS NULL))) OR (NOT ((d.[MobileInvCheckOutQty] IS NOT NULL AND s.[MobileInvCheckOutQty] IS NOT NULL AND d.[MobileInvCheckOutQty] = s.[MobileInvCheckOutQty]) OR (d.[MobileInvCheckOutQty] IS NULL AND s.[MobileInvCheckOutQty] IS NULL))) OR (NOT ((d.[MobileInvCheckOutSite] IS NOT NULL AND s.[MobileInvCheckOutSite] IS NOT NULL AND d.[MobileInvCheckOutSite] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckOutSite] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckOutSite] IS NULL AND s.[MobileInvCheckOutSite] IS NULL))) OR (NOT ((d.[MobileInvCheckOutLocation] IS NOT NULL AND s.[MobileInvCheckOutLocation] IS NOT NULL AND d.[MobileInvCheckOutLocation] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckOutLocation] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckOutLocation] IS NULL AND s.[MobileInvCheckOutLocation] IS NULL))) OR (NOT ((d.[MobileInvCheckOutGuid] IS NOT NULL AND s.[MobileInvCheckOutGuid] IS NOT NULL AND d.[MobileInvCheckOutGuid] = s.[MobileInvCheckOutGuid]) OR (d.[MobileInvCheckOutGuid] IS NULL AND s.[MobileInvCheckOutGuid] IS NULL))))" & vbCrLf
            strSQL &= "    THEN UPDATE SET d.[ContactID] = s.[ContactID], d.[MobileInvCheckOutAssetNo] = s.[MobileInvCheckOutAssetNo], d.[MobileInvCheckOutDueDate] = s.[MobileInvCheckOutDueDate], d.[MobileInvCheckOutScannedDate] = s.[MobileInvCheckOutScannedDate], d.[MobileInvCheckOutQty] = s.[MobileInvCheckOutQty], d.[MobileInvCheckOutSite] = s.[MobileInvCheckOutSite], d.[MobileInvCheckOutLocation] = s.[MobileInvCheckOutLocation], d.[MobileInvCheckOutGuid] = s.[MobileInvCheckOutGuid]" & vbCrLf
        End If

        ' For deletes the INSERTED columns and the source index are NULL, which ProcessMerge
        ' checks before writing back.
        strSQL &= "OUTPUT INSERTED.[MobileInvCheckOutID], INSERTED.[MobileInvCheckOutRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strSQL &= "SELECT * FROM @Output"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
    End Function


    ''' <summary>
    ''' Deletes every table row whose ID appears in #Source.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DELETE d" & vbCrLf & _
                               "FROM [eaMobileInvCheckOut] d" & vbCrLf & _
                               "INNER JOIN [#Source] s ON d.[MobileInvCheckOutID] = s.[MobileInvCheckOutID]"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
    End Function

#End Region

#Region "Ordinals Class"

    ''' <summary>
    ''' Column positions in the SELECT from CreateSelect; the reader constructor reads by these
    ''' indexes, so they must follow that column list.
    ''' </summary>
    Protected NotInheritable Class Ordinals

        Public Const MobileInvCheckOutID As Integer = 0
        Public Const ContactID As Integer = 1
        Public Const MobileInvCheckOutAssetNo As Integer = 2
        Public Const MobileInvCheckOutDueDate As Integer = 3
        Public Const MobileInvCheckOutScannedDate As Integer = 4
        Public Const MobileInvCheckOutQty As Integer = 5
        Public Const MobileInvCheckOutSite As Integer = 6
        Public Const MobileInvCheckOutLocation As Integer = 7
        Public Const MobileInvCheckOutGuid As Integer = 8
        Public Const MobileInvCheckOutRowVersion As Integer = 9

        ''' <summary>
        ''' Private constructor: the class holds constants only.
        ''' </summary>
        Private Sub New()
        End Sub

    End Class

#End Region

    ''' <summary>
    ''' Both constructors set this to False; nothing else in this class reads or changes it.
    ''' </summary>
    Public Property IsReadytoUpload As Boolean

    ''' <summary>
    ''' Searches by the Guid column rather than the key. It returns the first row read, or Nothing
    ''' when no row matches; if several rows share the Guid the others are ignored.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidMobileInvCheckOutGuid As Guid, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInvCheckOut
        Using scCommand As SqlCommand = CreateSelect( _
            New String() {"[MobileInvCheckOutGuid] = @MobileInvCheckOutGuid"}, _
            New SqlParameter() {CreateParam("@MobileInvCheckOutGuid", SqlDbType.UniqueIdentifier, gidMobileInvCheckOutGuid)}, _
            Nothing, scConnection, stTransaction)

            Return LoadFromCommand(scCommand)
        End Using
    End Function

#Region "Async Methods"

    ''' <summary>
    ''' Async form of LoadAll; the command is disposed only after the awaited load finishes.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbInvCheckOut))
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function


    ''' <summary>
    ''' Async form of LoadByID; returns Nothing when no row has the ID.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngMobileInvCheckOutID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbInvCheckOut)
        Using scCommand As SqlCommand = CreateSelect( _
            New String() {"[MobileInvCheckOutID] = @MobileInvCheckOutID"}, _
            New SqlParameter() {CreateParam("@MobileInvCheckOutID", SqlDbType.BigInt, lngMobileInvCheckOutID)}, _
            Nothing, scConnection, stTransaction)

            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function


    ''' <summary>
    ''' Same insert-or-update logic as Save with awaited database calls. The flags are reset after
    ''' the awaits, so an edit made while the task is pending loses its dirty mark when it
    ''' completes.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            Me.MobileInvCheckOutID = drReader(0)
                            Me.MobileInvCheckOutRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        Else
            If m_blnIsDirty Then
                Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scCommand)
                    Me.MobileInvCheckOutRowVersion = GetRowVersion(Await scCommand.ExecuteScalarAsync)
                    m_blnIsNew = False
                    m_blnIsDirty = False
                End Using
            End If
        End If
    End Function


    ''' <summary>
    ''' Awaited counterpart of Delete; it does nothing for unsaved records and leaves the flags
    ''' unchanged.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function


    ''' <summary>
    ''' Async bulk Save: the same filter on new or dirty records and the same insert-and-update-only
    ''' merge.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim dbRecord As DbInvCheckOut
        Dim llstChanges As New LinkedList(Of DbInvCheckOut)

        For Each dbRecord In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                llstChanges.AddLast(dbRecord)
            End If
        Next

        Return Await BulkMergeAsync(llstChanges.ToArray, True, True, False, scConnection, stTransaction)
    End Function


    ''' <summary>
    ''' Async Sync: like Sync, it deletes every table row whose ID is missing from the list, so an
    ''' empty list empties the table.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function


    ''' <summary>
    ''' Async bulk delete; returns the number of rows deleted.
    ''' </summary>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbInvCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function


    ''' <summary>
    ''' Mirrors BulkMerge. Only the creation of #Source and the MERGE are awaited; the upload and
    ''' the drop in Finally run synchronously on the same connection.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync( _
            ByVal atRecords() As DbInvCheckOut, ByVal blnInsert As Boolean, _
            ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim chgReturn As Changes

        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                chgReturn = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        For Each dbRecord As DbInvCheckOut In atRecords
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return chgReturn
    End Function


    ''' <summary>
    ''' Mirrors BulkDelete: creating #Source and the DELETE are awaited, while the bulk copy and the
    ''' drop run synchronously.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync( _
            ByVal atRecords() As DbInvCheckOut, _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)

        Dim intDeleted As Integer

        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try
            Using dt As DataTable = CreateBulkDeleteTable()
                Dim drNew As DataRow
                For Each dbRecord As DbInvCheckOut In atRecords
                    drNew = dt.NewRow
                    dbRecord.SetRowDelete(drNew)
                    dt.Rows.Add(drNew)
                Next

                Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbc.DestinationTableName = "#Source"

                    For Each dcCol As DataColumn In dt.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcCol.ColumnName, dcCol.ColumnName))
                    Next

                    sbc.WriteToServer(dt)
                End Using
            End Using

            Using scMerge As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intDeleted = Await scMerge.ExecuteNonQueryAsync
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intDeleted
    End Function


    ''' <summary>
    ''' Same output handling as ProcessMerge, reading rows asynchronously; a NULL index marks a
    ''' delete that has no record to update.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbInvCheckOut, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync
            Try
                Do While Await drReader.ReadAsync
                    If Not drReader.IsDBNull(3) Then
                        With atRecords(drReader(3))
                            .MobileInvCheckOutID = drReader(0)
                            .MobileInvCheckOutRowVersion = GetRowVersion(drReader(1))
                        End With
                    End If

                    Select Case CStr(drReader(2)).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function


    ''' <summary>
    ''' Awaited form of CreateMergeSourceTempTable; its column definitions must stay identical to
    ''' that method's, or the upload and MERGE break.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Const SQL As String = "CREATE TABLE [#Source] ([MobileInvCheckOutID] BIGINT, [ContactID] BIGINT, [MobileInvCheckOutAssetNo] VARCHAR(MAX), [MobileInvCheckOutDueDate] DATETIME, [MobileInvCheckOutScannedDate] DATETIME, [MobileInvCheckOutQty] DECIMAL(29,9), [MobileInvCheckOutSite] VARCHAR(MAX), [MobileInvCheckOutLocation] VARCHAR(MAX), [MobileInvCheckOutGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            Await cmSelect.ExecuteNonQueryAsync()
        End Using
    End Function


    ''' <summary>
    ''' Awaited form of CreateDeleteSourceTempTable; it fails the same way if #Source already
    ''' exists.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Const SQL As String = "CREATE TABLE [#Source] ([MobileInvCheckOutID] BIGINT)"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            Await cmSelect.ExecuteNonQueryAsync()
        End Using
    End Function


    ''' <summary>
    ''' Awaited drop of #Source; the async bulk methods shown call the synchronous
    ''' DropSourceTempTable instead.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync( _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Const SQL As String = "DROP TABLE [#Source]"

        Using cmSelect As New SqlCommand(SQL, scConnection, stTransaction)
            cmSelect.CommandTimeout = SQLTIMEOUT
            Await cmSelect.ExecuteNonQueryAsync()
        End Using
    End Function


    ''' <summary>
    ''' Awaited form of LoadFromCommand: first row only, Nothing when the result is empty.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbInvCheckOut)
        Dim dbRecord As DbInvCheckOut = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    dbRecord = New DbInvCheckOut(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbRecord
    End Function


    ''' <summary>
    ''' Awaited form of LoadFromCommandList; an empty result gives an empty list.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbInvCheckOut))
        Dim Output As New List(Of DbInvCheckOut)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                Do While Await drReader.ReadAsync
                    Output.Add(New DbInvCheckOut(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return Output
    End Function

#End Region

End Class
