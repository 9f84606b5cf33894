' Maps rows of the eaSite table to change-tracked objects and writes them back, either one at a
' time through parameterized INSERT, UPDATE and DELETE commands, or in bulk. The bulk path streams
' rows into a session temp table named #Source and then runs a MERGE or a joined DELETE against
' it. Each instance carries two flags: new, set by the parameterless constructor, and dirty, set
' by every setter except SiteID. Save chooses insert, update or nothing from those flags, and the
' bulk merge clears them once it succeeds. The Ordinals class fixes the column positions shared by
' the SELECT reader, the bulk-merge DataTable and the row setters. Bulk work must run in order on
' one connection and transaction: create #Source, upload, execute, then drop.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Implements INotifyPropertyChanged for binding. Each setter raises the event only when the value
''' really changes, as judged by Object.Equals. Under that test two boxed Nothing values are equal,
''' and strings compare ordinally and case-sensitively.
''' </summary>
Public Class DbSite
    Implements INotifyPropertyChanged

#Region " Constants "

    ''' <summary>
    ''' Assigned to CommandTimeout, which counts seconds, so every command built here may run for
    ''' 30000 seconds, about 500 minutes, before timing out. The SqlBulkCopy objects below do not
    ''' set their own timeout and keep the library default.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

#End Region

#Region " Events "

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#End Region

#Region " Class Fields "

    ''' <summary>
    ''' For a new instance this holds 0 until Save or a merge writes back the identity that the
    ''' server assigned.
    ''' </summary>
    Private m_lngSiteID As Long
    Private m_strSiteName As String
    Private m_strSiteDescription As String
    Private m_strSiteNotes As String
    Private m_blnSiteIsActive As Boolean
    ''' <summary>
    ''' Nullable, so a DBNull ZoneID round-trips as Nothing. m_blnSiteIsHQ works the same way, and
    ''' m_strSiteConnectionString uses a Nothing string instead.
    ''' </summary>
    Private m_lngZoneID As Long?
    Private m_strSiteConnectionString As String
    Private m_gSiteGUID As Guid
    Private m_blnSiteIsHQ As Boolean?

    ''' <summary>
    ''' Save and the bulk Save test these two flags to decide whether a record needs writing. The
    ''' single-record paths reset both flags after a successful write, and BulkMerge resets them
    ''' after a successful merge.
    ''' </summary>
    Private m_blnIsNew As Boolean
    Private m_blnIsDirty As Boolean

#End Region

#Region " Properties "

    Public Property SiteID As Long
        Get
            Return m_lngSiteID
        End Get
        Set(value As Long)
            ' Changing the key raises PropertyChanged but leaves m_blnIsDirty alone. A key change
            ' on its own therefore does not make Save issue an UPDATE.
            If Not Equals(m_lngSiteID, value) Then
                m_lngSiteID = value
                RaisePropertyChanged("SiteID")
            End If
        End Set
    End Property

    Public Property SiteName As String
        Get
            Return m_strSiteName
        End Get
        Set(value As String)
            ' Equality here is ordinal, so changing "Main" to "main" counts as a change, marks the
            ' record dirty and raises the event.
            If Not Equals(m_strSiteName, value) Then
                m_strSiteName = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteName")
            End If
        End Set
    End Property

    Public Property SiteDescription As String
        Get
            Return m_strSiteDescription
        End Get
        Set(value As String)
            If Not Equals(m_strSiteDescription, value) Then
                m_strSiteDescription = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteDescription")
            End If
        End Set
    End Property

    Public Property SiteNotes As String
        Get
            Return m_strSiteNotes
        End Get
        Set(value As String)
            If Not Equals(m_strSiteNotes, value) Then
                m_strSiteNotes = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteNotes")
            End If
        End Set
    End Property

    Public Property SiteIsActive As Boolean
        Get
            Return m_blnSiteIsActive
        End Get
        Set(value As Boolean)
            If Not Equals(m_blnSiteIsActive, value) Then
                m_blnSiteIsActive = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteIsActive")
            End If
        End Set
    End Property

    Public Property ZoneID As Long?
        Get
            Return m_lngZoneID
        End Get
        Set(value As Long?)
            ' Going from Nothing to Nothing is no change. Going from Nothing to 0 is a change,
            ' because a null box never equals a boxed 0.
            If Not Equals(m_lngZoneID, value) Then
                m_lngZoneID = value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneID")
            End If
        End Set
    End Property

    Public Property SiteConnectionString As String
        Get
            Return m_strSiteConnectionString
        End Get
        Set(value As String)
            If Not Equals(m_strSiteConnectionString, value) Then
                m_strSiteConnectionString = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteConnectionString")
            End If
        End Set
    End Property

    Public Property SiteGUID As Guid
        Get
            Return m_gSiteGUID
        End Get
        Set(value As Guid)
            If Not Equals(m_gSiteGUID, value) Then
                m_gSiteGUID = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteGUID")
            End If
        End Set
    End Property

    Public Property SiteIsHQ As Boolean?
        Get
            Return m_blnSiteIsHQ
        End Get
        Set(value As Boolean?)
            If Not Equals(m_blnSiteIsHQ, value) Then
                m_blnSiteIsHQ = value
                m_blnIsDirty = True
                RaisePropertyChanged("SiteIsHQ")
            End If
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Only this constructor marks an instance as new. The first Save therefore inserts it even if
    ''' no property was ever set.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Instances built from a row are neither new nor dirty, so Save does nothing until a property
    ''' changes. ZoneID, SiteConnectionString and SiteIsHQ map DBNull to Nothing.
    ''' </summary>
    Protected Sub New(drReader As SqlDataReader)
        ' Reads by position through Ordinals, which relies on CreateSelect listing its columns in
        ' that order. The six columns cast directly here must not be DBNull, or the cast throws.
        m_lngSiteID = CType(drReader(Ordinals.SiteID), Long)
        m_strSiteName = CType(drReader(Ordinals.SiteName), String)
        m_strSiteDescription = CType(drReader(Ordinals.SiteDescription), String)
        m_strSiteNotes = CType(drReader(Ordinals.SiteNotes), String)
        m_blnSiteIsActive = CType(drReader(Ordinals.SiteIsActive), Boolean)
        m_lngZoneID = If(Not drReader.IsDBNull(Ordinals.ZoneID), New Long?(CType(drReader(Ordinals.ZoneID), Long)), Nothing)
        ' The If mixes Nothing with an Object, so its result is Object, and CType of Nothing to
        ' String gives a Nothing string.
        m_strSiteConnectionString = CType(If(drReader.IsDBNull(Ordinals.SiteConnectionString), Nothing, drReader(Ordinals.SiteConnectionString)), String)
        m_gSiteGUID = CType(drReader(Ordinals.SiteGUID), Guid)
        m_blnSiteIsHQ = If(Not drReader.IsDBNull(Ordinals.SiteIsHQ), New Boolean?(CType(drReader(Ordinals.SiteIsHQ), Boolean)), Nothing)
    End Sub

#End Region

#Region " Property Changed Handler "

    ''' <summary>
    ''' Raises the PropertyChanged event
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        ' Handlers run synchronously on the calling thread before the setter returns. Derived
        ' classes can raise the event through this method as well.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

#End Region

#Region " Set Parameters And Row "

    ''' <summary>
    ''' Fills parameters by position, matching the Add order in CreateInsert: SiteName at 0 through
    ''' SiteIsHQ at 7. The key is left out because the server assigns it. Any reordering of the
    ''' parameters in CreateInsert must be repeated here.
    ''' </summary>
    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_strSiteName
        scCommand.Parameters(1).Value = m_strSiteDescription
        scCommand.Parameters(2).Value = m_strSiteNotes
        scCommand.Parameters(3).Value = m_blnSiteIsActive
        ' Nullable members are sent as DBNull.Value, because a SqlParameter whose Value is Nothing
        ' is treated as not supplied rather than as SQL NULL.
        scCommand.Parameters(4).Value = If(m_lngZoneID.HasValue, CType(m_lngZoneID.Value, Object), DBNull.Value)
        scCommand.Parameters(5).Value = If(m_strSiteConnectionString Is Nothing, DBNull.Value, CType(m_strSiteConnectionString, Object))
        scCommand.Parameters(6).Value = m_gSiteGUID
        scCommand.Parameters(7).Value = If(m_blnSiteIsHQ.HasValue, CType(m_blnSiteIsHQ.Value, Object), DBNull.Value)
    End Sub

    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngSiteID
        scCommand.Parameters(1).Value = m_strSiteName
        scCommand.Parameters(2).Value = m_strSiteDescription
        scCommand.Parameters(3).Value = m_strSiteNotes
        scCommand.Parameters(4).Value = m_blnSiteIsActive
        scCommand.Parameters(5).Value = If(m_lngZoneID.HasValue, CType(m_lngZoneID.Value, Object), DBNull.Value)
        scCommand.Parameters(6).Value = If(m_strSiteConnectionString Is Nothing, DBNull.Value, CType(m_strSiteConnectionString, Object))
        scCommand.Parameters(7).Value = m_gSiteGUID
        scCommand.Parameters(8).Value = If(m_blnSiteIsHQ.HasValue, CType(m_blnSiteIsHQ.Value, Object), DBNull.Value)
    End Sub

    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngSiteID
    End Sub

    ''' <summary>
    ''' Writes into a row built by CreateBulkMergeTable using Ordinals positions, so that table's
    ''' column order must match Ordinals. A new instance still has SiteID 0, which matches no
    ''' existing row unless one has key 0, so the MERGE inserts it.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        drRow(Ordinals.SiteID) = m_lngSiteID
        drRow(Ordinals.SiteName) = m_strSiteName
        drRow(Ordinals.SiteDescription) = m_strSiteDescription
        drRow(Ordinals.SiteNotes) = m_strSiteNotes
        drRow(Ordinals.SiteIsActive) = m_blnSiteIsActive
        drRow(Ordinals.ZoneID) = If(m_lngZoneID.HasValue, CType(m_lngZoneID.Value, Object), DBNull.Value)
        drRow(Ordinals.SiteConnectionString) = If(m_strSiteConnectionString Is Nothing, DBNull.Value, CType(m_strSiteConnectionString, Object))
        drRow(Ordinals.SiteGUID) = m_gSiteGUID
        drRow(Ordinals.SiteIsHQ) = If(m_blnSiteIsHQ.HasValue, CType(m_blnSiteIsHQ.Value, Object), DBNull.Value)
    End Sub

    ''' <summary>
    ''' Ordinals.SiteID is 0, which is also the position of the single column in
    ''' CreateBulkDeleteTable.
    ''' </summary>
    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(Ordinals.SiteID) = m_lngSiteID
    End Sub

#End Region

#Region " Load All "

    ''' <summary>
    ''' Creates a list of all DbSite instances.
    ''' </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbSite)
        ' With Nothing for the filter, parameters and sort, the command is a plain SELECT of every
        ' row with no ORDER BY. The list order is whatever the server returns.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Asynchronously creates a list of all DbSite instances.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbSite))
        ' The Using spans the awaited call, so the command is disposed only after the reader has
        ' been fully consumed.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

#End Region

#Region " Load By ID "

    ''' <summary>
    ''' Creates an instance of the DbSite class using DbSite fields as filter criteria.
    ''' </summary>
    Public Shared Function LoadByID(lngSiteID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbSite
        ' The key is bound as a BigInt parameter rather than written into the WHERE text.
        ' LoadFromCommand returns Nothing when no row has this key.
        Using scCommand As SqlCommand = CreateSelect({"[SiteID] = @SiteID"},
                                                     {CreateParam("@SiteID", SqlDbType.BigInt, lngSiteID)},
                                                     Nothing,
                                                     scConnection,
                                                     stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Asynchronously creates an instance of the DbSite class using DbSite fields as filter criteria.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(lngSiteID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbSite)
        ' Async twin of LoadByID. It returns Nothing the same way when no row matches.
        Using scCommand As SqlCommand = CreateSelect({"[SiteID] = @SiteID"},
                                                     {CreateParam("@SiteID", SqlDbType.BigInt, lngSiteID)},
                                                     Nothing,
                                                     scConnection,
                                                     stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

#End Region

#Region " Database Methods - Save, Sync, Delete "

    ''' <summary>
    ''' Inserts or updates the DbSite instance in the database.
    ''' </summary>
    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' New takes precedence over dirty. An instance that is neither new nor dirty sends no
        ' command at all.
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                ' ExecuteScalar reads the first column of the first row from the final SELECT,
                ' which is the identity captured in @Output. The value is assigned through the
                ' property, so SiteID listeners are notified. If execution throws, both flags stay
                ' set, and a later Save retries the insert.
                SiteID = CType(scCommand.ExecuteScalar(), Long)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            ' The UPDATE writes every column, not only the changed ones, to the row whose key
            ' matches the current SiteID.
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)

                scCommand.ExecuteNonQuery()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Deletes the DbSite instance from the database.
    ''' </summary>
    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' A new instance has no row yet, so nothing is sent. Neither flag is changed here, whether
        ' or not a row is deleted.
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)

                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Upserts a list of DbSite instances into the database.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Public Shared Function Save(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        ' Collects only the records that need writing. The array built from this list is what the
        ' merge's record index points back into.
        Dim lstChanges As New LinkedList(Of DbSite)

        ' Get the ones that changed
        For Each Item In lstRecords
            ' For example, if five records were loaded, two were edited and one was created, then
            ' three reach the merge. The other three records are neither uploaded nor touched.
            If Item.m_blnIsNew OrElse Item.m_blnIsDirty Then
                lstChanges.AddLast(Item)
            End If
        Next

        ' Perform a bulk merge, note that rows with unchanged values are filtered out before the merge which makes the below insert count correct.
        Return BulkMerge(lstChanges.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Syncs a list of all DbSite instances with the database table.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Public Shared Function Sync(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        ' Perform a bulk merge
        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Bulk deletes a list of DbSite instances from the database.
    ''' </summary>
    ''' <returns>Returns the number of records deleted from the database.</returns>
    Public Shared Function Delete(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        ' Perform a bulk delete
        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

#End Region

#Region " Database Methods - Save, Sync, Delete (Async) "

    ''' <summary>
    ''' Asynchronously inserts or updates the DbSite instance in the database.
    ''' </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        ' Same decision logic as Save, with the server calls awaited.
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                ' The identity comes back from the awaited scalar call and is assigned through the
                ' property, exactly as in Save.
                SiteID = CType(Await scCommand.ExecuteScalarAsync(), Long)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)

                Await scCommand.ExecuteNonQueryAsync()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    ''' <summary>
    ''' Asynchronously deletes the DbSite instance from the database.
    ''' </summary>
    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        ' As in Delete, a new instance sends nothing and the flags are left as they are.
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)

                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Asynchronously upserts a list of DbSite instances into the database.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' Same filtering as the synchronous list Save. Only new or dirty records reach
        ' BulkMergeAsync.
        Dim lstChanges As New LinkedList(Of DbSite)

        ' Get the ones that changed
        For Each Item In lstRecords
            If Item.m_blnIsNew OrElse Item.m_blnIsDirty Then
                lstChanges.AddLast(Item)
            End If
        Next

        ' Perform a bulk merge
        Return Await BulkMergeAsync(lstChanges.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Asynchronously syncs a list of all DbSite instances with the database table.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' Perform a bulk merge
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Asynchronously bulk deletes a list of DbSite instances from the database.
    ''' </summary>
    ''' <returns>Returns the number of records deleted from the database.</returns>
    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbSite), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        ' Perform a bulk delete
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

#End Region

#Region " Bulk Merge Array "

    ''' <summary>
    ''' Performs a bulk merge for an array of DbSite instances with the dabase table.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Private Shared Function BulkMerge(atRecords As DbSite(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        ' tChanges is assigned only inside the Using. If any step throws, the exception leaves
        ' after the Finally runs, and the flag-clearing loop below is skipped.
        Dim tChanges As Changes

        ' Create a temp table with the same structure as the destination table
        CreateMergeSourceTempTable(scConnection, stTransaction)

        ' The Try opens only after the temp table exists, so a failed CREATE leaves nothing to
        ' drop, while any later failure still drops #Source in the Finally. #Source is a local
        ' temp table of this connection's session, so creating it a second time before the drop
        ' would fail.
        Try
            ' Stream the list to the temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Create and execute bulk merge command
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' ProcessMerge writes keys back into atRecords by record index. The array passed
                ' here must therefore be the same one that was uploaded, in the same order.
                tChanges = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            ' Drop the temp table
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Mark records as no longer being dirty
        For Each r In atRecords
            ' Every record in the array is cleared, including matched rows that the MERGE skipped
            ' because no column differed.
            r.m_blnIsNew = False
            r.m_blnIsDirty = False
        Next

        Return tChanges
    End Function

    ''' <summary>
    ''' Asynchronously performs a bulk merge for an array of DbSite instances with the dabase table.
    ''' </summary>
    ''' <returns>Returns an instance of DbSite.Changes class.</returns>
    Private Shared Async Function BulkMergeAsync(atRecords As DbSite(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        ' Same sequence as BulkMerge. Only table creation and the merge are awaited; the upload
        ' and the drop call the synchronous helpers.
        Dim tChanges As Changes

        ' Create a temp table with the same structure as the destination table
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Try
            ' Stream the list to the temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Create and execute bulk merge command
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' The records array is the one just uploaded, so the indices returned in the
                ' OUTPUT line up with its slots.
                tChanges = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            ' Drop the temp table
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Mark records as no longer being dirty
        For Each r In atRecords
            ' As in BulkMerge, this loop is reached only if the merge and the drop completed
            ' without throwing.
            r.m_blnIsNew = False
            r.m_blnIsDirty = False
        Next

        Return tChanges
    End Function

#End Region

#Region " Bulk Delete Array "

    ''' <summary>
    ''' Performs a bulk delete for an array of DbSite instances affecting the dabase table.
    ''' </summary>
    ''' <returns>Returns the number of records deleted from the database.</returns>
    Private Shared Function BulkDelete(atRecords As DbSite(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        ' Create a temp table with the same structure as the destination table
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        ' Only keys travel to #Source. The returned count covers table rows actually removed, so
        ' keys with no matching row add nothing. The instances' flags are not changed.
        Try
            ' Stream the list to the temp table
            Using dtRecords As DataTable = CreateBulkDeleteTable()
                Dim drRow As DataRow

                ' Upload records to temp table
                For Each tRecord In atRecords
                    ' Each record adds exactly one row holding just its SiteID.
                    drRow = dtRecords.NewRow()
                    tRecord.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)
                Next

                ' Stream the batch
                Using scBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    ' The name resolves to this session's temp table because the bulk copy uses
                    ' the same connection and transaction that created it.
                    scBulkCopy.DestinationTableName = "#Source"

                    ' Each DataTable column is mapped to the temp column of the same name. Mapping
                    ' by name rather than position lets the DataTable leave out temp columns.
                    For Each dcColumn As DataColumn In dtRecords.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtRecords)
                End Using
            End Using

            ' Create and execute bulk delete command
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The Return value is computed before the Finally runs, so the deleted count
                ' survives the drop of #Source.
                Return scCommand.ExecuteNonQuery()
            End Using
        Finally
            ' Drop the temp table
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Asynchronously performs a bulk delete for an array of DbSite instances affecting the dabase table.
    ''' </summary>
    ''' <returns>Returns the number of records deleted from the database.</returns>
    Private Shared Async Function BulkDeleteAsync(atRecords As DbSite(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        ' These locals live outside the Try so the count can be returned after the Finally has
        ' dropped #Source.
        Dim drRow As DataRow
        Dim intDeleted As Integer

        ' Create a temp table with the same structure as the destination table
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try
            ' Stream the list to the temp table
            Using dtRecords As DataTable = CreateBulkDeleteTable()
                ' Upload records to temp table
                For Each tRecord In atRecords
                    drRow = dtRecords.NewRow()
                    tRecord.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)
                Next

                ' Stream the batch
                Using scBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBulkCopy.DestinationTableName = "#Source"

                    For Each dcColumn As DataColumn In dtRecords.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtRecords)
                End Using
            End Using

            ' Create and execute bulk delete command
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' Rows affected by the joined DELETE, which is the number of table rows removed.
                intDeleted = Await scCommand.ExecuteNonQueryAsync()
            End Using
        Finally
            ' Drop the temp table
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intDeleted
    End Function

#End Region

#Region " Process Merge "

    ''' <summary>
    ''' Each OUTPUT row holds three columns: the key from INSERTED, the action name and the source
    ''' record index. For a DELETE both INSERTED and s.* are NULL, so only the delete counter moves.
    ''' </summary>
    Private Shared Function ProcessMerge(atRecords As DbSite(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        Dim intInserted, intUpdated, intDeleted As Integer

        ' Process the output of the merge command
        Using drResults As SqlDataReader = scMerge.ExecuteReader()
            Try
                Do While drResults.Read()
                    ' Column 2 is __RecordIndex__, numbered from 0 in upload order, so it maps
                    ' back to the array slot. For example, the third uploaded record has index 2
                    ' and receives its SiteID. An update writes back the same key, and a delete
                    ' row is skipped because its index is NULL.
                    If Not drResults.IsDBNull(2) Then atRecords(CType(drResults(2), Integer)).SiteID = CType(drResults(0), Long)

                    ' The $action values INSERT, UPDATE and DELETE are lowercased with the
                    ' invariant culture, so the match does not depend on the thread's culture.
                    ' Example: two insert rows and one update row give Changes(2, 1, 0).
                    Select Case CType(drResults(1), String).ToLowerInvariant()
                        Case "insert"
                            intInserted += 1

                        Case "update"
                            intUpdated += 1

                        Case "delete"
                            intDeleted += 1

                    End Select
                Loop
            Finally
                ' The reader is closed explicitly inside the Using, so it is closed even before
                ' disposal if reading throws.
                drResults.Close()
            End Try
        End Using

        Return New DbSite.Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Same result handling as ProcessMerge, with the execute and each read awaited.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(atRecords As DbSite(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted, intUpdated, intDeleted As Integer

        ' Process the output of the merge command
        Using drResults As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                Do While Await drResults.ReadAsync()
                    ' As in ProcessMerge, a non-NULL index means an insert or update row, and its
                    ' key is copied into the matching array slot.
                    If Not drResults.IsDBNull(2) Then atRecords(CType(drResults(2), Integer)).SiteID = CType(drResults(0), Long)

                    Select Case CType(drResults(1), String).ToLowerInvariant()
                        Case "insert"
                            intInserted += 1

                        Case "update"
                            intUpdated += 1

                        Case "delete"
                            intDeleted += 1

                    End Select
                Loop
            Finally
                drResults.Close()
            End Try
        End Using

        Return New DbSite.Changes(intInserted, intUpdated, intDeleted)
    End Function

#End Region

#Region " Stream List Of Records "

    ''' <summary>
    ''' The whole batch is built in memory as one DataTable and sent with a single WriteToServer, so
    ''' memory grows with the record count. The order of rows here sets the __RecordIndex__ values.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbSite(), scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim drRow As DataRow

        Using dtRecords As DataTable = CreateBulkMergeTable()
            For Each tRecord In atRecords
                ' Rows are added in array order, which is the order ProcessMerge later relies on
                ' when it writes keys back.
                drRow = dtRecords.NewRow()
                tRecord.SetRowMerge(drRow)
                dtRecords.Rows.Add(drRow)
            Next

            ' Stream the batch
            Using scBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                scBulkCopy.DestinationTableName = "#Source"

                ' __RecordIndex__ has no DataTable column and no mapping, so the server fills it
                ' from its IDENTITY(0, 1) definition.
                For Each dcColumn As DataColumn In dtRecords.Columns
                    scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                scBulkCopy.WriteToServer(dtRecords)
            End Using
        End Using
    End Sub

#End Region

#Region " Create Source Temp Table "

    ''' <summary>
    ''' Creates a temptable for merge operation with the same structure as the database table.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' Column names and types mirror CreateBulkMergeTable. The extra __RecordIndex__ column
        ' numbers rows 0, 1, 2 and onward in the order they arrive.
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL &= "[SiteID] BIGINT, "
        strSQL &= "[SiteName] NVARCHAR(MAX), "
        strSQL &= "[SiteDescription] NVARCHAR(MAX), "
        strSQL &= "[SiteNotes] NVARCHAR(MAX), "
        strSQL &= "[SiteIsActive] BIT, "
        strSQL &= "[ZoneID] BIGINT, "
        strSQL &= "[SiteConnectionString] NVARCHAR(MAX), "
        strSQL &= "[SiteGuid] UNIQUEIDENTIFIER, "
        strSQL &= "[SiteIsHQ] BIT, "
        ' The IDENTITY seed of 0 and step of 1 make each index equal to its zero-based slot in the
        ' uploaded array.
        strSQL &= "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Asynchronously creates a temptable for merge operation with the same structure as the database table.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        ' Builds the same statement as CreateMergeSourceTempTable; only the execution is awaited.
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL &= "[SiteID] BIGINT, "
        strSQL &= "[SiteName] NVARCHAR(MAX), "
        strSQL &= "[SiteDescription] NVARCHAR(MAX), "
        strSQL &= "[SiteNotes] NVARCHAR(MAX), "
        strSQL &= "[SiteIsActive] BIT, "
        strSQL &= "[ZoneID] BIGINT, "
        strSQL &= "[SiteConnectionString] NVARCHAR(MAX), "
        strSQL &= "[SiteGuid] UNIQUEIDENTIFIER, "
        strSQL &= "[SiteIsHQ] BIT, "
        strSQL &= "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Creates a temptable for delete operation with the same structure as the database table.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' The delete path needs only the key, so #Source has a single BIGINT column here.
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL &= "[SiteID] BIGINT)"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Asynchronously creates a temptable for delete operation with the same structure as the database table.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        ' Same statement as CreateDeleteSourceTempTable, with execution awaited.
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL &= "[SiteID] BIGINT)"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Drops the temptable.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSQL As String

        ' Called from each bulk operation's Finally, on the same connection and transaction that
        ' created the table.
        strSQL = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Asynchronously drops the temptable.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        ' Async counterpart of DropSourceTempTable. The bulk methods above call the synchronous
        ' version.
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

#End Region

#Region " Create Bulk Merge Table "

    Private Shared Function CreateBulkMergeTable() As DataTable
        ' The DataTable name is only a label; the bulk copy writes to #Source through
        ' DestinationTableName. Column order must match Ordinals, because SetRowMerge writes by
        ' index.
        Dim dtNewTable As New DataTable("eaSite")

        'Add columns (names and data types must match source table elements)
        dtNewTable.Columns.Add("SiteID", GetType(Long))
        dtNewTable.Columns.Add("SiteName", GetType(String))
        dtNewTable.Columns.Add("SiteDescription", GetType(String))
        dtNewTable.Columns.Add("SiteNotes", GetType(String))
        dtNewTable.Columns.Add("SiteIsActive", GetType(Boolean))
        ' ZoneID and SiteIsHQ use non-nullable types, but a DataColumn still accepts DBNull.Value.
        ' That is how Nothing reaches the temp table.
        dtNewTable.Columns.Add("ZoneID", GetType(Long))
        dtNewTable.Columns.Add("SiteConnectionString", GetType(String))
        ' Named SiteGuid to match the temp and table column, not the SiteGUID property. The bulk
        ' copy maps columns by this name.
        dtNewTable.Columns.Add("SiteGuid", GetType(Guid))
        dtNewTable.Columns.Add("SiteIsHQ", GetType(Boolean))

        Return dtNewTable
    End Function

#End Region

#Region " Create Bulk Delete Table "

    Private Shared Function CreateBulkDeleteTable() As DataTable
        ' One key column at position 0, which is where SetRowDelete writes through
        ' Ordinals.SiteID.
        Dim dtNewTable As New DataTable("eaSite")

        'Add columns (names and data types must match source table elements)
        dtNewTable.Columns.Add("SiteID", GetType(Long))

        Return dtNewTable
    End Function

#End Region

#Region " Load From Command "

    ''' <summary>
    ''' Returns only the first row even if the command yields more, and returns Nothing when there
    ''' are none.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbSite
        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                If drReader.Read() Then
                    Return New DbSite(drReader)
                Else
                    Return Nothing
                End If
            Finally
                drReader.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' tRecord stays Nothing unless a row is read, giving the same Nothing-on-empty result as
    ''' LoadFromCommand.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbSite)
        Dim tRecord As DbSite = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                If Await drReader.ReadAsync() Then
                    tRecord = New DbSite(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return tRecord
    End Function

    ''' <summary>
    ''' Builds one instance per row, none of them new or dirty. An empty result gives an empty list,
    ''' not Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbSite)
        Dim lstRecords As New List(Of DbSite)

        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                Do While drReader.Read()
                    lstRecords.Add(New DbSite(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

    ''' <summary>
    ''' Async twin of LoadFromCommandList. An empty result likewise gives an empty list.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbSite))
        Dim lstRecords As New List(Of DbSite)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                Do While Await drReader.ReadAsync()
                    lstRecords.Add(New DbSite(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#End Region

#Region " Create SQL Parameter "

    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        ' A SqlParameter can belong to only one command's collection, so each call creates a fresh
        ' one.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

#End Region

#Region " Create Select Command "

    Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(), astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' This column order defines Ordinals. Adding or moving a column means updating Ordinals
        ' and the reader constructor to match.
        strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], [SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGuid], [SiteIsHQ]" & vbCrLf
        strSQL &= "FROM [eaSite]"

        If astrWhere IsNot Nothing AndAlso
           astrWhere.Length > 0 Then
            strSQL &= vbCrLf &
                      "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso
           astrSort.Length > 0 Then
            strSQL &= vbCrLf &
                      "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' An empty or Nothing array attaches no parameters, so any @name placeholders in the where
        ' text would then fail at execution.
        If aspParams IsNot Nothing AndAlso
           aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        ' The caller owns and disposes the command; each caller in this class wraps it in Using.
        Return scCommand
    End Function

#End Region

#Region " Create Insert Command "

    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' Routing OUTPUT through a table variable keeps the INSERT valid even when the table has
        ' enabled triggers, which disallow a bare OUTPUT clause.
        strSQL = "DECLARE @Output TABLE([SiteID] BIGINT);" & vbCrLf
        strSQL &= "INSERT INTO [eaSite] ([SiteName], [SiteDescription], [SiteNotes], [SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGuid], [SiteIsHQ])" & vbCrLf
        strSQL &= "OUTPUT INSERTED.[SiteID] INTO @Output" & vbCrLf
        strSQL &= "VALUES (@SiteName, @SiteDescription, @SiteNotes, @SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGuid, @SiteIsHQ);" & vbCrLf
        strSQL &= "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        ' SetParamsInsert relies on this Add order because it sets parameter values by index
        ' rather than by name.
        scCommand.Parameters.Add("@SiteName", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteNotes", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ZoneID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteGuid", SqlDbType.UniqueIdentifier)
        scCommand.Parameters.Add("@SiteIsHQ", SqlDbType.Bit)

        Return scCommand
    End Function

#End Region

#Region " Create Update Command "

    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' Every non-key column is overwritten from its parameter, matched on the key.
        strSQL = "UPDATE [eaSite]" & vbCrLf
        strSQL &= "SET [SiteName] = @SiteName, [SiteDescription] = @SiteDescription, [SiteNotes] = @SiteNotes, [SiteIsActive] = @SiteIsActive, [ZoneID] = @ZoneID, [SiteConnectionString] = @SiteConnectionString, [SiteGuid] = @SiteGuid, [SiteIsHQ] = @SiteIsHQ" & vbCrLf
        strSQL &= "WHERE ([SiteID] = @SiteID)"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        ' @SiteID is added first so it sits at index 0 for SetParamsUpdate, even though it appears
        ' last in the SQL text. SQL Server binds the parameters by name.
        scCommand.Parameters.Add("@SiteID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@SiteName", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteNotes", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ZoneID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@SiteGuid", SqlDbType.UniqueIdentifier)
        scCommand.Parameters.Add("@SiteIsHQ", SqlDbType.Bit)

        Return scCommand
    End Function

#End Region

#Region " Create Delete Command "

    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' Removes at most one row, since SiteID is the key the whole class uses for lookups.
        strSQL = "DELETE FROM [eaSite]" & vbCrLf
        strSQL &= "WHERE [SiteID] = @SiteID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@SiteID", SqlDbType.BigInt)

        Return scCommand
    End Function

#End Region

#Region " Create Bulk Merge Command "

    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' @Output gathers one row per affected target row so that the closing SELECT can return
        ' them to ProcessMerge.
        strSQL = "DECLARE @Output TABLE([SiteID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf
        strSQL &= "MERGE INTO [eaSite] AS d" & vbCrLf
        strSQL &= "USING [#Source] AS s" & vbCrLf
        ' Rows pair up by key alone unless partition fields add further equality terms.
        strSQL &= "ON (d.[SiteID] = s.[SiteID])" & vbCrLf

        If astrPartitionFields IsNot Nothing AndAlso
           astrPartitionFields.Length > 0 Then
            ' Example: with {"ZoneID"}, the ON clause gains AND (d.[ZoneID] = s.[ZoneID]).
            strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbCrLf
        End If

        ' The INSERT omits SiteID, so the server generates the key, and OUTPUT reports it back.
        If blnInsert Then
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strSQL &= "    THEN INSERT ([SiteName], [SiteDescription], [SiteNotes], [SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGuid], [SiteIsHQ])" & vbCrLf
            strSQL &= "    VALUES (s.[SiteName], s.[SiteDescription], s.[SiteNotes], s.[SiteIsActive], s.[ZoneID], s.[SiteConnectionString], s.[SiteGuid], s.[SiteIsHQ])" & vbCrLf
        End If

        ' With delete on and no partition fields, every table row whose key is absent from #Source
        ' is removed. Sync with an empty list therefore empties eaSite, and Sync with three
        ' records leaves at most those three rows.
        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso
               astrPartitionFields.Length > 0 Then
                ' With partition fields, the delete is limited to rows where each field equals a
                ' parameter named after it. This method adds no parameters, so the caller would
                ' have to supply them.
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbCrLf
            Else
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strSQL &= "    THEN DELETE" & vbCrLf
        End If

        ' The WHEN MATCHED condition updates a row only when some column differs. NULL equals
        ' NULL, and NULL against a value counts as a difference. Matched rows with no difference
        ' produce no OUTPUT row and are not counted as updated.
        If blnUpdate Then
            ' Temp table text columns take the tempdb default collation, which may differ from the
            ' database's. Forcing both sides to DATABASE_DEFAULT avoids a collation conflict.
            ' Under a case-insensitive collation, "Main" against "main" compares equal, so no
            ' update happens.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[SiteName] IS NOT NULL AND s.[SiteName] IS NOT NULL AND d.[SiteName] COLLATE DATABASE_DEFAULT = s.[SiteName] COLLATE DATABASE_DEFAULT) OR (d.[SiteName] IS NULL AND s.[SiteName] IS NULL))) OR (NOT ((d.[SiteDescription] IS NOT NULL AND s.[SiteDescription] IS NOT NULL AND d.[SiteDescription] COLLATE DATABASE_DEFAULT = s.[SiteDescription] COLLATE DATABASE_DEFAULT) OR (d.[SiteDescription] IS NULL AND s.[SiteDescription] IS NULL))) OR (NOT ((d.[SiteNotes] IS NOT NULL AND s.[SiteNotes] IS NOT NULL AND d.[SiteNotes] COLLATE DATABASE_DEFAULT = s.[SiteNotes] COLLATE DATABASE_DEFAULT) OR (d.[SiteNotes] IS NULL AND s.[SiteNotes] IS NULL))) OR (NOT ((d.[SiteIsActive] IS NOT NULL AND s.[SiteIsActive] IS NOT NULL AND d.[SiteIsActive] = s.[SiteIsActive]) OR (d.[SiteIsActive] IS NULL AND s.[SiteIsActive] IS NULL))) OR (NOT ((d.[ZoneID] IS NOT NULL AND s.[ZoneID] IS NOT NULL AND d.[ZoneID] = s.[ZoneID]) OR (d.[ZoneID] IS NULL AND s.[ZoneID] IS NULL))) OR (NOT ((d.[SiteConnectionString] IS NOT NULL AND s.[SiteConnectionString] IS NOT NULL AND d.[SiteConnectionString] COLLATE DATABASE_DEFAULT = s.[SiteConnectionString] COLLATE DATABASE_DEFAULT) OR (d.[SiteConnectionString] IS NULL AND s.[SiteConnectionString] IS NULL))) OR (NOT ((d.[SiteGuid] IS NOT NULL AND s.[SiteGuid] IS NOT NULL AND d.[SiteGuid] = s.[SiteGuid]) OR (d.[SiteGuid] IS NULL AND s.[SiteGuid] IS NULL))) OR (NOT ((d.[SiteIsHQ] IS NOT NULL AND s.[SiteIsHQ] IS NOT NULL AND d.[SiteIsHQ] = s.[SiteIsHQ]) OR (d.[SiteIsHQ] IS NULL AND s.[SiteIsHQ] IS NULL))))" & vbCrLf
            strSQL &= "    THEN UPDATE SET d.[SiteName] = s.[SiteName], d.[SiteDescription] = s.[SiteDescription], d.[SiteNotes] = s.[SiteNotes], d.[SiteIsActive] = s.[SiteIsActive], d.[ZoneID] = s.[ZoneID], d.[SiteConnectionString] = s.[SiteConnectionString], d.[SiteGuid] = s.[SiteGuid], d.[SiteIsHQ] = s.[SiteIsHQ]" & vbCrLf
        End If

        ' For a DELETE action, INSERTED and s.* are NULL. ProcessMerge depends on that NULL index
        ' to skip the key write-back.
        strSQL &= "OUTPUT INSERTED.[SiteID], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strSQL &= "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        Return scCommand
    End Function

#End Region

#Region " Create Bulk Delete Command "

    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' Deletes every table row whose key appears in #Source. Keys with no matching row are
        ' simply ignored.
        strSQL = "DELETE d" & vbCrLf
        strSQL &= "FROM [eaSite] d" & vbCrLf
        strSQL &= "INNER JOIN [#Source] s ON d.[SiteID] = s.[SiteID]"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        Return scCommand
    End Function

#End Region

#Region " Ordinals In Record Select "

    ''' <summary>
    ''' Column positions shared by three places: the SELECT in CreateSelect, the DataTable in
    ''' CreateBulkMergeTable and the reader constructor. All three must change together.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const SiteID As Integer = 0
        Public Const SiteName As Integer = 1
        Public Const SiteDescription As Integer = 2
        Public Const SiteNotes As Integer = 3
        Public Const SiteIsActive As Integer = 4
        Public Const ZoneID As Integer = 5
        Public Const SiteConnectionString As Integer = 6
        Public Const SiteGUID As Integer = 7
        Public Const SiteIsHQ As Integer = 8

        ''' <summary>
        ''' The private constructor blocks instances; the class only groups the constants.
        ''' </summary>
        Private Sub New()

        End Sub
    End Class

#End Region

#Region " Changes structure "

    ''' <summary>
    ''' Counts produced by ProcessMerge. A default Changes value holds zero in every field.
    ''' </summary>
    Public Structure Changes
        Dim Total As Integer
        Dim Inserted As Integer
        Dim Updated As Integer
        Dim Deleted As Integer

        Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
            ' Example: 3 inserted, 2 updated and 1 deleted give a Total of 6.
            Total = (intInserted + intUpdated + intDeleted)
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure

#End Region

End Class
