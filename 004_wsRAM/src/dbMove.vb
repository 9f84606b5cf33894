' Maps rows of the eaMobileMove table to change-tracked objects and moves them to and from SQL
' Server through ADO.NET, either one record at a time or in bulk. Loads build objects from a
' SELECT reader by column position. A single Save issues an INSERT or an UPDATE depending on the
' new and dirty flags, then copies the server-generated ID and row version back into the object.
' Bulk Save, Sync and Delete copy the records into a session temp table named #Source with
' SqlBulkCopy, run one MERGE or joined DELETE against it, map output rows back to the array by a
' record index, and drop the temp table in a Finally block. Each operation has an Async twin that
' follows the same steps.
Imports System.ComponentModel

''' <summary>
''' A parameterless instance starts with the new flag set, and an instance built from a reader
''' starts with both flags clear. Data property setters raise the dirty flag, and Save, SaveAsync
''' and the bulk merges clear both flags. The per-instance Delete does nothing while the new flag is
''' still set.
''' </summary>
Public Class DbMove
    Implements INotifyPropertyChanged

#Region "Database Properties"

    ''' <summary>
    ''' Raised only through RaisePropertyChanged, which each setter calls after the stored value has
    ''' actually changed.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Assigned to CommandTimeout on every command here, and that property counts seconds, so each
    ''' command may run for up to 30000 seconds (a little over eight hours) before it is cancelled.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    ''' <summary>
    ''' Server-assigned key. It stays 0 on a new object until the insert output or the merge output
    ''' writes it back.
    ''' </summary>
    Private m_lngeaMobileMoveID As Long
    Private m_streaMobileMoveAssetNo As String
    Private m_streaMobileMoveSiteCode As String
    Private m_streaMobileMoveLocationCode As String
    ''' <summary>
    ''' Nullable so that a NULL column survives a round trip; Nothing becomes DBNull in parameters
    ''' and bulk rows.
    ''' </summary>
    Private m_blneaMobileMoveIsConsumable As Nullable(Of Boolean)
    Private m_inteaMobileMoveQuantity As Nullable(Of Integer)
    Private m_streaMobileMoveFromSite As String
    Private m_streaMobileMoveFromLocation As String
    ''' <summary>
    ''' Matched by LoadByGuid and written by both insert and update, so it can be set on the client
    ''' before the first save.
    ''' </summary>
    Private m_geaMobileMoveGuid As Guid
    ''' <summary>
    ''' The server row version held as an unsigned 64-bit number made by GetRowVersion; 0 when the
    ''' column was NULL on load.
    ''' </summary>
    Private m_lngeaMobileMoveRowVersion As ULong

#Region " Comma Delimited Property Declarations "
    ''' <summary>
    ''' Unlike the other data setters this one never raises the dirty flag, so assigning only a key
    ''' does not make Save issue an UPDATE.
    ''' </summary>
    Public Property eaMobileMoveID() As Long

        Get
            Return m_lngeaMobileMoveID
        End Get

        Set(ByVal value As Long)

            ' Object.Equals compares the boxed values, so writing the same number again changes
            ' nothing and raises no event.
            If Not Object.Equals(m_lngeaMobileMoveID, value) Then
                m_lngeaMobileMoveID = value
                RaisePropertyChanged("eaMobileMoveID")
            End If

        End Set

    End Property
    ''' <summary>
    ''' Each data setter below follows the same pattern: compare, store, raise the dirty flag, then
    ''' notify, so listeners always see the new value.
    ''' </summary>
    Public Property eaMobileMoveAssetNo() As String

        Get
            Return m_streaMobileMoveAssetNo
        End Get

        Set(ByVal value As String)

            ' For strings the comparison is ordinal and case-sensitive, and two Nothing values
            ' count as equal, so no event is raised.
            If Not Object.Equals(m_streaMobileMoveAssetNo, value) Then
                m_streaMobileMoveAssetNo = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveAssetNo")
            End If

        End Set

    End Property
    Public Property eaMobileMoveSiteCode() As String

        Get
            Return m_streaMobileMoveSiteCode
        End Get

        Set(ByVal value As String)

            If Not Object.Equals(m_streaMobileMoveSiteCode, value) Then
                m_streaMobileMoveSiteCode = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveSiteCode")
            End If

        End Set

    End Property
    Public Property eaMobileMoveLocationCode() As String

        Get
            Return m_streaMobileMoveLocationCode
        End Get

        Set(ByVal value As String)

            If Not Object.Equals(m_streaMobileMoveLocationCode, value) Then
                m_streaMobileMoveLocationCode = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveLocationCode")
            End If

        End Set

    End Property
    ''' <summary>
    ''' Setting Nothing on a field that already holds Nothing is treated as no change, because both
    ''' sides box to a null reference.
    ''' </summary>
    Public Property eaMobileMoveIsConsumable() As Nullable(Of Boolean)

        Get
            Return m_blneaMobileMoveIsConsumable
        End Get

        Set(ByVal value As Nullable(Of Boolean))

            If Not Object.Equals(m_blneaMobileMoveIsConsumable, value) Then
                m_blneaMobileMoveIsConsumable = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveIsConsumable")
            End If

        End Set

    End Property
    Public Property eaMobileMoveQuantity() As Nullable(Of Integer)

        Get
            Return m_inteaMobileMoveQuantity
        End Get

        Set(ByVal value As Nullable(Of Integer))

            If Not Object.Equals(m_inteaMobileMoveQuantity, value) Then
                m_inteaMobileMoveQuantity = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveQuantity")
            End If

        End Set

    End Property
    Public Property eaMobileMoveFromSite() As String

        Get
            Return m_streaMobileMoveFromSite
        End Get

        Set(ByVal value As String)

            If Not Object.Equals(m_streaMobileMoveFromSite, value) Then
                m_streaMobileMoveFromSite = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveFromSite")
            End If

        End Set

    End Property
    Public Property eaMobileMoveFromLocation() As String

        Get
            Return m_streaMobileMoveFromLocation
        End Get

        Set(ByVal value As String)

            If Not Object.Equals(m_streaMobileMoveFromLocation, value) Then
                m_streaMobileMoveFromLocation = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveFromLocation")
            End If

        End Set

    End Property
    ''' <summary>
    ''' Guid is a value type, so an unset value is Guid.Empty rather than Nothing, and it is sent as
    ''' is in every insert, update and merge row.
    ''' </summary>
    Public Property eaMobileMoveGuid() As Guid

        Get
            Return m_geaMobileMoveGuid
        End Get

        Set(ByVal value As Guid)

            If Not Object.Equals(m_geaMobileMoveGuid, value) Then
                m_geaMobileMoveGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveGuid")
            End If

        End Set

    End Property
    ''' <summary>
    ''' The setter is private because only server output may change the version. It still raises the
    ''' dirty flag, which is why every caller that writes it clears the flags afterwards.
    ''' </summary>
    Public Property eaMobileMoveRowVersion() As ULong

        Get
            Return m_lngeaMobileMoveRowVersion
        End Get

        Private Set(ByVal value As ULong)

            If Not Object.Equals(m_lngeaMobileMoveRowVersion, value) Then
                m_lngeaMobileMoveRowVersion = value
                m_blnIsDirty = True
                RaisePropertyChanged("eaMobileMoveRowVersion")
            End If

        End Set

    End Property

#End Region

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Marks the record so the next Save inserts it and so the instance Delete skips it.
    ''' </summary>
    Public Sub New()

        m_blnIsNew = True

    End Sub

    ''' <summary>
    ''' Reader positions 0 through 9 must follow the column order in CreateSelect, which the
    ''' Ordinals class also lists. Writing straight to the fields leaves both flags clear and raises
    ''' no events.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlClient.SqlDataReader)

        ' Columns 0 through 3 and 8 are read without a DBNull check, so this constructor expects
        ' them to be non-null.
        m_lngeaMobileMoveID = drReader(0)
        m_streaMobileMoveAssetNo = drReader(1)
        m_streaMobileMoveSiteCode = drReader(2)
        m_streaMobileMoveLocationCode = drReader(3)
        ' A DBNull column becomes Nothing rather than False or 0, which keeps "unknown" distinct
        ' from a real value.
        m_blneaMobileMoveIsConsumable = If(Not drReader.IsDBNull(4), CType(drReader(4), Boolean?), Nothing)
        m_inteaMobileMoveQuantity = If(Not drReader.IsDBNull(5), CType(drReader(5), Integer?), Nothing)
        m_streaMobileMoveFromSite = If(drReader.IsDBNull(6), Nothing, CType(drReader(6), String))
        m_streaMobileMoveFromLocation = If(drReader.IsDBNull(7), Nothing, CType(drReader(7), String))
        m_geaMobileMoveGuid = CType(drReader(8), Guid)
        ' A NULL version is stored as 0; otherwise the eight bytes are turned into a number by
        ' GetRowVersion.
        m_lngeaMobileMoveRowVersion = If(drReader.IsDBNull(9), 0UL, GetRowVersion(CType(drReader(9), Byte())))

    End Sub

#End Region

#Region "Framework Functions"

#Region "Property Changed Notification"

    ''' <summary>
    ''' Shared by every setter so that subscribers get one event per real change, with the property
    ''' name as the argument.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))

    End Sub

#End Region

#Region "Set Parameters & Row Value Functions"

    ''' <summary>
    ''' Fills parameters by position, so indexes 0 to 7 must match the Add order in CreateInsert.
    ''' The ID is left out because the server assigns it.
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_streaMobileMoveAssetNo
        scCommand.Parameters(1).Value = m_streaMobileMoveSiteCode
        scCommand.Parameters(2).Value = m_streaMobileMoveLocationCode
        ' If() with mixed branch types yields Object, so a present value is boxed and a missing
        ' one becomes DBNull; for example, Quantity Nothing sends NULL and Quantity 5 sends 5.
        scCommand.Parameters(3).Value = If(m_blneaMobileMoveIsConsumable.HasValue, m_blneaMobileMoveIsConsumable.GetValueOrDefault(), DBNull.Value)
        scCommand.Parameters(4).Value = If(m_inteaMobileMoveQuantity.HasValue, m_inteaMobileMoveQuantity.GetValueOrDefault(), DBNull.Value)
        ' The CType to Object gives both branches of If() a common type; Nothing becomes DBNull so
        ' the column is written as NULL.
        scCommand.Parameters(5).Value = If(m_streaMobileMoveFromSite Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromSite, Object))
        scCommand.Parameters(6).Value = If(m_streaMobileMoveFromLocation Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromLocation, Object))
        scCommand.Parameters(7).Value = m_geaMobileMoveGuid

    End Sub

    ''' <summary>
    ''' Same as the insert version but shifted by one, because index 0 carries the ID that the
    ''' UPDATE uses in its WHERE clause.
    ''' </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_lngeaMobileMoveID
        scCommand.Parameters(1).Value = m_streaMobileMoveAssetNo
        scCommand.Parameters(2).Value = m_streaMobileMoveSiteCode
        scCommand.Parameters(3).Value = m_streaMobileMoveLocationCode
        scCommand.Parameters(4).Value = If(m_blneaMobileMoveIsConsumable.HasValue, m_blneaMobileMoveIsConsumable.GetValueOrDefault(), DBNull.Value)
        scCommand.Parameters(5).Value = If(m_inteaMobileMoveQuantity.HasValue, m_inteaMobileMoveQuantity.GetValueOrDefault(), DBNull.Value)
        scCommand.Parameters(6).Value = If(m_streaMobileMoveFromSite Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromSite, Object))
        scCommand.Parameters(7).Value = If(m_streaMobileMoveFromLocation Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromLocation, Object))
        scCommand.Parameters(8).Value = m_geaMobileMoveGuid

    End Sub

    ''' <summary>
    ''' Only the key is needed, since CreateDelete filters on the ID alone.
    ''' </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_lngeaMobileMoveID

    End Sub

    ''' <summary>
    ''' Writes one #Source row in the column order of CreateBulkMergeTable. The ID is included so
    ''' that MERGE can match existing rows; a new record still has ID 0 here.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)

        drRow(0) = m_lngeaMobileMoveID
        drRow(1) = m_streaMobileMoveAssetNo
        drRow(2) = m_streaMobileMoveSiteCode
        drRow(3) = m_streaMobileMoveLocationCode
        drRow(4) = If(m_blneaMobileMoveIsConsumable.HasValue, m_blneaMobileMoveIsConsumable.GetValueOrDefault(), DBNull.Value)
        drRow(5) = If(m_inteaMobileMoveQuantity.HasValue, m_inteaMobileMoveQuantity.GetValueOrDefault(), DBNull.Value)
        drRow(6) = If(m_streaMobileMoveFromSite Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromSite, Object))
        drRow(7) = If(m_streaMobileMoveFromLocation Is Nothing, DBNull.Value, CType(m_streaMobileMoveFromLocation, Object))
        drRow(8) = m_geaMobileMoveGuid

    End Sub

    ''' <summary>
    ''' Delete rows carry only the ID, matching the single-column table from
    ''' CreateDeleteSourceTempTable.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)

        drRow(0) = m_lngeaMobileMoveID

    End Sub

    ''' <summary>
    ''' SQL Server sends row versions as 8 big-endian bytes, while BitConverter reads bytes in the
    ''' machine's order. On a little-endian machine, reversing 00 00 00 00 00 00 07 D1 gives a value
    ''' of 2001.
    ''' </summary>
    Private Shared Function GetRowVersion(ByVal abytInput() As Byte) As ULong

        ' Reverses the caller's array in place, so the byte array taken from the reader is changed
        ' too.
        Array.Reverse(abytInput)

        Return BitConverter.ToUInt64(abytInput, 0)

    End Function

#End Region

#Region "Load Functions"

    ''' <summary>
    ''' No filter and no sort, so every row comes back in whatever order the server picks; an empty
    ''' table gives an empty list, not Nothing.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As List(Of DbMove)

        Using scCommand As SqlClient.SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            Return LoadFromCommandList(scCommand)

        End Using

    End Function

    ''' <summary>
    ''' The key is passed as a BigInt parameter, not concatenated into the WHERE text. The method
    ''' returns Nothing when no row has that ID.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngeaMobileMoveID As Long, _
                                    ByVal scConnection As SqlClient.SqlConnection, _
                                    Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As DbMove

        Using scCommand As SqlClient.SqlCommand = CreateSelect( _
            New String() {"[eaMobileMoveID] = @eaMobileMoveID"}, _
            New SqlClient.SqlParameter() {CreateParam("@eaMobileMoveID", SqlDbType.BigInt, lngeaMobileMoveID)}, _
            Nothing, _
            scConnection, _
            stTransaction)

            Return LoadFromCommand(scCommand)

        End Using

    End Function

#End Region

#Region "Save Functions"

    ''' <summary>
    ''' Chooses INSERT for a new record, UPDATE for a changed one and does nothing otherwise. The
    ''' key and version returned by the server are copied back so that later updates and deletes
    ''' target the right row.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlClient.SqlConnection, _
                    Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing)

        If m_blnIsNew Then

            Using scCommand As SqlClient.SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                Using drReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()
                    Try

                        ' The INSERT outputs one row of ID and version. If nothing is read, the ID
                        ' stays unchanged but the flags are still cleared below.
                        If drReader.Read() Then
                            eaMobileMoveID = drReader(0)
                            ' Assigning through the property raises the dirty flag, so the flags
                            ' are reset only after this line.
                            eaMobileMoveRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If

                    Finally
                        drReader.Close()
                    End Try
                End Using
                ' Cleared last, because the version assignment above has just set the dirty flag
                ' again.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        ElseIf m_blnIsDirty Then

            Using scCommand As SqlClient.SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalar returns the first column of the first output row, which is the new
                ' version. When no row has this ID the result is Nothing and GetRowVersion throws,
                ' so the flags stay set.
                eaMobileMoveRowVersion = GetRowVersion(CType(scCommand.ExecuteScalar(), Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        End If

    End Sub

    ''' <summary>
    ''' A record never saved has no server row, so nothing is sent. The flags are left as they are
    ''' after a delete.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlClient.SqlConnection, _
                      Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing)

        If Not m_blnIsNew Then
            Using scCommand As SqlClient.SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()
            End Using
        End If

    End Sub

#End Region

#Region " Bulk Database Functions "

    ''' <summary>
    ''' Counts of each action reported by a bulk merge, taken from the MERGE output rows.
    ''' </summary>
    Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(ByVal intInserted As Integer, _
                       ByVal intUpdated As Integer, _
                       ByVal intDeleted As Integer)

            ' Total is always the sum of the three counts; for example 3 inserts, 2 updates and 0
            ' deletes give 5.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted

        End Sub

    End Structure

    ''' <summary>
    ''' Sends only new or dirty records and disables the delete branch, so rows that are not in the
    ''' list stay untouched. An empty selection still creates, merges and drops #Source and returns
    ''' all-zero counts.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbMove), _
                                ByVal scConnection As SqlClient.SqlConnection, _
                                Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Changes
        ' Used only to collect the selected records in order before they are turned into an array.
        Dim lnkTemp As New LinkedList(Of DbMove)

        For Each objRecord As DbMove In lstRecords

            If objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty Then

                lnkTemp.AddLast(objRecord)

            End If

        Next

        Return BulkMerge(lnkTemp.ToArray(), True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Sends the whole list with the delete branch on and no partition fields, so every table row
    ''' whose ID is not in the list is deleted. An empty list therefore removes every row.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbMove), _
                                ByVal scConnection As SqlClient.SqlConnection, _
                                Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Changes

        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Returns the number of table rows deleted; IDs that are not in the table add nothing. The
    ''' records' flags are not changed.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbMove), _
                                  ByVal scConnection As SqlClient.SqlConnection, _
                                  Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Integer

        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' The steps must run in this order: create #Source, bulk copy the records, run the MERGE and
    ''' read its output, then drop #Source. The table is per connection and per name, so two bulk
    ''' operations cannot overlap on one connection.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords() As DbMove, _
                                      ByVal blnInsert As Boolean, _
                                      ByVal blnUpdate As Boolean, _
                                      ByVal blnDelete As Boolean, _
                                      ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) As Changes

        ' Runs before the Try, so a failure to create the table skips the drop, which would itself
        ' fail on a missing table.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Dim objChanges As Changes

        Try

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' Partition fields are passed as Nothing, so matching is by ID alone.
            Using scMerge As SqlClient.SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                objChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Reached only when the merge succeeded. Every record passed in is marked clean, including
        ' ones the merge found unchanged and did not update.
        For Each objRecord As DbMove In atRecords
            objRecord.m_blnIsNew = False
            objRecord.m_blnIsDirty = False
        Next

        Return objChanges

    End Function

    ''' <summary>
    ''' Same temp-table pattern as BulkMerge, but #Source holds only IDs and a joined DELETE removes
    ''' the matching rows.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords() As DbMove, _
                                       ByVal scConnection As SqlClient.SqlConnection, _
                                       ByVal stTransaction As SqlClient.SqlTransaction) As Integer

        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try

            Using dtData As DataTable = CreateBulkDeleteTable()
                Dim drRow As DataRow

                For Each objRecord As DbMove In atRecords
                    drRow = dtData.NewRow()
                    objRecord.SetRowDelete(drRow)
                    dtData.Rows.Add(drRow)
                Next

                ' Passing the caller's transaction makes the copy part of the same unit of work as
                ' the DELETE that follows.
                Using bcCopy As New SqlClient.SqlBulkCopy(scConnection, _
                                                          SqlClient.SqlBulkCopyOptions.Default, _
                                                          stTransaction)
                    bcCopy.DestinationTableName = "#Source"

                    ' Maps columns by name rather than by position, so the DataTable column order
                    ' does not need to match the temp table.
                    For Each dcColumn As DataColumn In dtData.Columns
                        bcCopy.ColumnMappings.Add(New SqlClient.SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    bcCopy.WriteToServer(dtData)
                End Using
            End Using

            Using scDelete As SqlClient.SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' ExecuteNonQuery reports the rows removed by the join; the Finally block still
                ' drops #Source after the Return.
                Return scDelete.ExecuteNonQuery()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

    End Function

#Region " Bulk Database Functions - Merge "

    ''' <summary>
    ''' Reads the MERGE output row by row, writes the generated IDs and versions back into the
    ''' matching array entries, and tallies each action.
    ''' </summary>
    Private Shared Function ProcessMerge(ByVal atRecords() As DbMove, _
                                         ByVal scMerge As SqlClient.SqlCommand, _
                                         ByVal scConnection As SqlClient.SqlConnection, _
                                         ByVal stTransaction As SqlClient.SqlTransaction) As Changes

        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer

        Using drReader As SqlClient.SqlDataReader = scMerge.ExecuteReader()
            Try
                Dim objRecord As DbMove

                While drReader.Read()

                    ' Output rows for deletions have no source row, so their record index is NULL
                    ' and there is no object to update.
                    If Not drReader.IsDBNull(3) Then
                        ' The index is the IDENTITY value #Source gave the row. It counts from 0
                        ' in upload order, so an index of 2 refers to atRecords(2). The lookup
                        ' assumes the rows received identities in the order they were written.
                        objRecord = atRecords(drReader(3))
                        ' For inserts this is the new key. For updates the value is unchanged, but
                        ' the assignment is harmless because the ID setter neither notifies nor
                        ' raises the dirty flag when the value is equal.
                        objRecord.eaMobileMoveID = drReader(0)
                        objRecord.eaMobileMoveRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                    End If

                    ' $action yields INSERT, UPDATE or DELETE in upper case. Lower-casing before
                    ' the match keeps the comparison independent of case.
                    Select Case CStr(drReader(2)).ToLower()
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select

                End While

            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary>
    ''' Builds a DataTable in array order and bulk copies it into #Source, so each row's IDENTITY
    ''' value equals its array index.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbMove, _
                                                ByVal scConnection As SqlClient.SqlConnection, _
                                                ByVal stTransaction As SqlClient.SqlTransaction)

        Using dtData As DataTable = CreateBulkMergeTable()
            Dim drRow As DataRow

            For Each objRecord As DbMove In atRecords
                drRow = dtData.NewRow()
                objRecord.SetRowMerge(drRow)
                dtData.Rows.Add(drRow)
            Next

            Using bcCopy As New SqlClient.SqlBulkCopy(scConnection, _
                                                      SqlClient.SqlBulkCopyOptions.Default, _
                                                      stTransaction)
                bcCopy.DestinationTableName = "#Source"

                ' Maps by name. __RecordIndex__ has no source column, so the server fills it from
                ' the IDENTITY.
                For Each dcColumn As DataColumn In dtData.Columns
                    bcCopy.ColumnMappings.Add(New SqlClient.SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                bcCopy.WriteToServer(dtData)
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' The temp table is visible only to this connection's session. __RecordIndex__ is an IDENTITY
    ''' starting at 0 and stepping by 1, which is how output rows are tied back to array positions.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, _
                                                    ByVal stTransaction As SqlClient.SqlTransaction)

        ' String columns are NVARCHAR(MAX), so no source value is truncated before the MERGE
        ' compares it.
        Const CREATESOURCETEMPTABLE As String = "CREATE TABLE [#Source] ([eaMobileMoveID] BIGINT, [eaMobileMoveAssetNo] NVARCHAR(MAX), [eaMobileMoveSiteCode] NVARCHAR(MAX), [eaMobileMoveLocationCode] NVARCHAR(MAX), [eaMobileMoveIsConsumable] BIT, [eaMobileMoveQuantity] INT, [eaMobileMoveFromSite] NVARCHAR(MAX), [eaMobileMoveFromLocation] NVARCHAR(MAX), [eaMobileMoveGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlClient.SqlCommand(CREATESOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' A single BIGINT column is enough, because the bulk delete joins on the ID alone.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, _
                                                    ByVal stTransaction As SqlClient.SqlTransaction)

        Const CREATESOURCETEMPTABLE As String = "CREATE TABLE [#Source] ([eaMobileMoveID] BIGINT)"

        Using scCommand As New SqlClient.SqlCommand(CREATESOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Called from Finally blocks, so a failed upload or merge still removes #Source and the name
    ''' can be reused on the same connection.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, _
                                             ByVal stTransaction As SqlClient.SqlTransaction)

        Const DROPSOURCETEMPTABLE As String = "DROP TABLE [#Source]"

        Using scCommand As New SqlClient.SqlCommand(DROPSOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Holds the nine data columns of #Source without __RecordIndex__, leaving that column for the
    ''' server to number.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable

        Dim dtData As New DataTable("eaMobileMove")

        With dtData.Columns
            .Add("eaMobileMoveID", GetType(Long))
            .Add("eaMobileMoveAssetNo", GetType(String))
            .Add("eaMobileMoveSiteCode", GetType(String))
            .Add("eaMobileMoveLocationCode", GetType(String))
            .Add("eaMobileMoveIsConsumable", GetType(Boolean))
            .Add("eaMobileMoveQuantity", GetType(Integer))
            .Add("eaMobileMoveFromSite", GetType(String))
            .Add("eaMobileMoveFromLocation", GetType(String))
            .Add("eaMobileMoveGuid", GetType(Guid))
        End With

        Return dtData

    End Function

    ''' <summary>
    ''' The one-column counterpart used by the bulk delete upload.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable

        Dim dtData As New DataTable("eaMobileMove")

        With dtData.Columns
            .Add("eaMobileMoveID", GetType(Long))
        End With

        Return dtData

    End Function

#End Region

#End Region

#Region "Command Functions"

    ''' <summary>
    ''' Uses only the first row and ignores any others. It returns Nothing when the reader is empty.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlClient.SqlCommand) As DbMove

        Dim objRecord As DbMove = Nothing

        Using drReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()
            Try

                If drReader.Read() Then
                    objRecord = New DbMove(drReader)
                End If

            Finally
                drReader.Close()
            End Try
        End Using

        Return objRecord

    End Function

    ''' <summary>
    ''' Builds one object per row, in reader order.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlClient.SqlCommand) As List(Of DbMove)

        Dim objList As New List(Of DbMove)

        Using drReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()
            Try

                While drReader.Read()
                    objList.Add(New DbMove(drReader))
                End While

            Finally
                drReader.Close()
            End Try
        End Using

        Return objList

    End Function

#End Region

#Region "Query Creation Functions"

    ''' <summary>
    ''' Creates a typed parameter so that callers can pass values without building SQL text from
    ''' them.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, _
                                          ByVal sdtType As SqlDbType, _
                                          ByVal objValue As Object) As SqlClient.SqlParameter

        Dim spParam As New SqlClient.SqlParameter(strName, sdtType)
        spParam.Value = objValue
        Return spParam

    End Function

    ''' <summary>
    ''' Builds a SELECT with a fixed column list whose order the reader constructor relies on, then
    ''' adds optional filters, ordering and parameters. The returned command is owned and disposed
    ''' by the caller.
    ''' </summary>
    Protected Shared Function CreateSelect(ByVal astrWhere() As String, _
                                           ByVal aspParams() As SqlClient.SqlParameter, _
                                           ByVal astrSort() As String, _
                                           ByVal scConnection As SqlClient.SqlConnection, _
                                           ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strQuery As String = "SELECT [eaMobileMoveID], [eaMobileMoveAssetNo], [eaMobileMoveSiteCode], [eaMobileMoveLocationCode], [eaMobileMoveIsConsumable], [eaMobileMoveQuantity], [eaMobileMoveFromSite], [eaMobileMoveFromLocation], [eaMobileMoveGuid], [eaMobileMoveRowVersion]" & vbNewLine & _
                                 "FROM [eaMobileMove]"

        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            ' Each filter is wrapped in parentheses and joined with AND; for example {"A = 1", "B
            ' = 2"} becomes WHERE (A = 1) AND (B = 2), on separate lines.
            strQuery &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            ' Sort terms are inserted verbatim and joined with commas; every caller shown passes
            ' Nothing.
            strQuery &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' Parameter names must match the @ names used in the filter text.
        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand

    End Function

    Private Shared Function CreateInsert(ByVal scConnection As SqlClient.SqlConnection, _
                                         ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        ' OUTPUT INTO a table variable, followed by a SELECT, returns the generated ID and version
        ' as an ordinary result set for Save to read.
        Const INSERTQUERY As String = "DECLARE @Output TABLE([eaMobileMoveID] BIGINT, [eaMobileMoveRowVersion] VARBINARY(8));" & vbNewLine & _
                                      "INSERT INTO [eaMobileMove] ([eaMobileMoveAssetNo], [eaMobileMoveSiteCode], [eaMobileMoveLocationCode], [eaMobileMoveIsConsumable], [eaMobileMoveQuantity], [eaMobileMoveFromSite], [eaMobileMoveFromLocation], [eaMobileMoveGuid])" & vbNewLine & _
                                      "OUTPUT INSERTED.[eaMobileMoveID], INSERTED.[eaMobileMoveRowVersion] INTO @Output" & vbNewLine & _
                                      "VALUES (@eaMobileMoveAssetNo, @eaMobileMoveSiteCode, @eaMobileMoveLocationCode, @eaMobileMoveIsConsumable, @eaMobileMoveQuantity, @eaMobileMoveFromSite, @eaMobileMoveFromLocation, @eaMobileMoveGuid);" & vbNewLine & _
                                      "SELECT * FROM @Output"

        Dim scCommand As New SqlClient.SqlCommand(INSERTQUERY, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        ' The Add order sets each parameter's index, and SetParamsInsert fills the parameters by
        ' those indexes.
        scCommand.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit)
        scCommand.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int)
        scCommand.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveGuid", SqlDbType.UniqueIdentifier)

        Return scCommand

    End Function

    Private Shared Function CreateUpdate(ByVal scConnection As SqlClient.SqlConnection, _
                                         ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        ' The same OUTPUT pattern returns only the new version, which is the single value
        ' ExecuteScalar picks up. If no row matches, the SELECT returns no rows.
        Const UPDATEQUERY As String = "DECLARE @Output TABLE([eaMobileMoveRowVersion] VARBINARY(8));" & vbNewLine & _
                                      "UPDATE [eaMobileMove]" & vbNewLine & _
                                      "SET [eaMobileMoveAssetNo] = @eaMobileMoveAssetNo, [eaMobileMoveSiteCode] = @eaMobileMoveSiteCode, [eaMobileMoveLocationCode] = @eaMobileMoveLocationCode, [eaMobileMoveIsConsumable] = @eaMobileMoveIsConsumable, [eaMobileMoveQuantity] = @eaMobileMoveQuantity, [eaMobileMoveFromSite] = @eaMobileMoveFromSite, [eaMobileMoveFromLocation] = @eaMobileMoveFromLocation, [eaMobileMoveGuid] = @eaMobileMoveGuid" & vbNewLine & _
                                      "OUTPUT INSERTED.[eaMobileMoveRowVersion] INTO @Output" & vbNewLine & _
                                      "WHERE [eaMobileMoveID] = @eaMobileMoveID;" & vbNewLine & _
                                      "SELECT * FROM @Output"

        Dim scCommand As New SqlClient.SqlCommand(UPDATEQUERY, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        ' Added first so that it is index 0, as SetParamsUpdate expects.
        scCommand.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@eaMobileMoveAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveSiteCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveLocationCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveIsConsumable", SqlDbType.Bit)
        scCommand.Parameters.Add("@eaMobileMoveQuantity", SqlDbType.Int)
        scCommand.Parameters.Add("@eaMobileMoveFromSite", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveFromLocation", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@eaMobileMoveGuid", SqlDbType.UniqueIdentifier)

        Return scCommand

    End Function

    ''' <summary>
    ''' Deletes by key only; it succeeds with zero rows affected when the ID is absent.
    ''' </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlClient.SqlConnection, _
                                         ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Const DELETEQUERY As String = "DELETE FROM [eaMobileMove]" & vbNewLine & _
                                      "WHERE [eaMobileMoveID] = @eaMobileMoveID"

        Dim scCommand As New SqlClient.SqlCommand(DELETEQUERY, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        scCommand.Parameters.Add("@eaMobileMoveID", SqlDbType.BigInt)

        Return scCommand

    End Function

#Region " Command Creation Functions - Merge "

    ''' <summary>
    ''' Assembles a MERGE from #Source into the table. Each flag adds its WHEN clause, and optional
    ''' partition fields narrow both the match and the delete scope.
    ''' </summary>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, _
                                            ByVal blnUpdate As Boolean, _
                                            ByVal blnDelete As Boolean, _
                                            ByVal astrPartitionFields() As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strQuery As String

        strQuery = "DECLARE @Output TABLE([eaMobileMoveID] BIGINT, [eaMobileMoveRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & _
                   "MERGE INTO [eaMobileMove] AS d" & vbNewLine & _
                   "USING [#Source] AS s" & vbNewLine & _
                   "ON (d.[eaMobileMoveID] = s.[eaMobileMoveID])" & vbNewLine

        ' Each field adds an equality to the ON clause; for example {"F"} appends AND (d.[F] =
        ' s.[F]).
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            strQuery &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbNewLine
        End If

        ' A source row with no matching ID is inserted; the ID and version come from the server.
        If blnInsert Then
            strQuery &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strQuery &= "    THEN INSERT ([eaMobileMoveAssetNo], [eaMobileMoveSiteCode], [eaMobileMoveLocationCode], [eaMobileMoveIsConsumable], [eaMobileMoveQuantity], [eaMobileMoveFromSite], [eaMobileMoveFromLocation], [eaMobileMoveGuid])" & vbNewLine
            strQuery &= "    VALUES (s.[eaMobileMoveAssetNo], s.[eaMobileMoveSiteCode], s.[eaMobileMoveLocationCode], s.[eaMobileMoveIsConsumable], s.[eaMobileMoveQuantity], s.[eaMobileMoveFromSite], s.[eaMobileMoveFromLocation], s.[eaMobileMoveGuid])" & vbNewLine
        End If

        If blnDelete Then

            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, deletion is limited to target rows whose field equals an
                ' @ parameter of the same name, so those parameters would have to be added to the
                ' command. Every call shown passes Nothing.
                strQuery &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbNewLine
            Else
                ' Without partition fields, any table row whose ID is not in #Source is deleted.
                strQuery &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If

            strQuery &= "    THEN DELETE" & vbNewLine
        End If

        If blnUpdate Then
            ' Updates only rows where at least one column differs, using a NULL-aware comparison.
            ' For example, d.Quantity NULL and s.Quantity 5 fail both equality branches, so the
            ' NOT is true and the row is updated; NULL on both sides counts as equal. Text columns
            ' compare under the database default collation.
            strQuery &= "WHEN MATCHED AND ((NOT ((d.[eaMobileMoveAssetNo] IS NOT NULL AND s.[eaMobileMoveAssetNo] IS NOT NULL AND d.[eaMobileMoveAssetNo] COLLATE DATABASE_DEFAULT = s.[eaMobileMoveAssetNo] COLLATE DATABASE_DEFAULT) OR (d.[eaMobileMoveAssetNo] IS NULL AND s.[eaMobileMoveAssetNo] IS NULL))) OR (NOT ((d.[eaMobileMoveSiteCode] IS NOT NULL AND s.[eaMobileMoveSiteCode] IS NOT NULL AND d.[eaMobileMoveSiteCode] COLLATE DATABASE_DEFAULT = s.[eaMobileMoveSiteCode] COLLATE DATABASE_DEFAULT) OR (d.[eaMobileMoveSiteCode] IS NULL AND s.[eaMobileMoveSiteCode] IS NULL))) OR (NOT ((d.[eaMobileMoveLocationCode] IS NOT NULL AND s.[eaMobileMoveLocationCode] IS NOT NULL AND d.[eaMobileMoveLocationCode] COLLATE DATABASE_DEFAULT = s.[eaMobileMoveLocationCode] COLLATE DATABASE_DEFAULT) OR (d.[eaMobileMoveLocationCode] IS NULL AND s.[eaMobileMoveLocationCode] IS NULL))) OR (NOT ((d.[eaMobileMoveIsConsumable] IS NOT NULL AND s.[eaMobileMoveIsConsumable] IS NOT NULL AND d.[eaMobileMoveIsConsumable] = s.[eaMobileMoveIsConsumable]) OR (d.[eaMobileMoveIsConsumable] IS NULL AND s.[eaMobileMoveIsConsumable] IS NULL))) OR (NOT ((d.[eaMobileMoveQuantity] IS NOT NULL AND s.[eaMobileMoveQuantity] IS NOT NULL AND d.[eaMobileMoveQuantity] = s.[eaMobileMoveQuantity]) OR (d.[eaMobileMoveQuantity] IS NULL AND s.[eaMobileMoveQuantity] IS NULL))) OR (NOT ((d.[eaMobileMoveFromSite] IS NOT NULL AND s.[eaMobileMoveFromSite] IS NOT NULL AND d.[eaMobileMoveFromSite] COLLATE DATABASE_DEFAULT = s.[eaMobileMoveFromSite] COLLATE DATABASE_DEFAULT) OR (d.[eaMobileMoveFromSite] IS NULL AND s.[eaMobileMoveFromSite] IS NULL))) OR (NOT ((d.[eaMobileMoveFromLocation] IS NOT NULL AND s.[eaMobileMoveFromLocation] IS NOT NULL AND d.[eaMobileMoveFromLocation] COLLATE DATABASE_DEFAULT = s.[eaMobileMoveFromLocation] COLLATE DATABASE_DEFAULT) OR (d.[eaMobileMoveFromLocation] IS NULL AND s.[eaMobileMoveFromLocation] IS NULL))) OR (NOT ((d.[eaMobileMoveGuid] IS NOT NULL AND s.[eaMobileMoveGuid] IS NOT NULL AND d.[eaMobileMoveGuid] = s.[eaMobileMoveGuid]) OR (d.[eaMobileMoveGuid] IS NULL AND s.[eaMobileMoveGuid] IS NULL))))" & vbNewLine
            strQuery &= "    THEN UPDATE SET d.[eaMobileMoveAssetNo] = s.[eaMobileMoveAssetNo], d.[eaMobileMoveSiteCode] = s.[eaMobileMoveSiteCode], d.[eaMobileMoveLocationCode] = s.[eaMobileMoveLocationCode], d.[eaMobileMoveIsConsumable] = s.[eaMobileMoveIsConsumable], d.[eaMobileMoveQuantity] = s.[eaMobileMoveQuantity], d.[eaMobileMoveFromSite] = s.[eaMobileMoveFromSite], d.[eaMobileMoveFromLocation] = s.[eaMobileMoveFromLocation], d.[eaMobileMoveGuid] = s.[eaMobileMoveGuid]" & vbNewLine
        End If

        ' INSERTED values are NULL for deletes, and s.[__RecordIndex__] is NULL when there is no
        ' source row; ProcessMerge relies on that index.
        strQuery &= "OUTPUT INSERTED.[eaMobileMoveID], INSERTED.[eaMobileMoveRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        strQuery &= "SELECT * FROM @Output"

        Dim scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        Return scCommand

    End Function

    ''' <summary>
    ''' Joins the table to #Source on ID so that all listed rows are removed in one statement.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlClient.SqlConnection, _
                                             ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strQuery As String

        strQuery = "DELETE d" & vbNewLine & _
                   "FROM [eaMobileMove] d" & vbNewLine & _
                   "INNER JOIN [#Source] s ON d.[eaMobileMoveID] = s.[eaMobileMoveID]"

        Dim scCommand As New SqlClient.SqlCommand(strQuery, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        Return scCommand

    End Function

#End Region

#End Region

#End Region

#Region "Private COGAM Members"

    ''' <summary>
    ''' Set by the parameterless constructor and cleared by every save path, it decides between
    ''' INSERT and UPDATE.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by the data setters and by the version setter, it lets Save skip the database when
    ''' nothing changed.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    Public Property IsReadytoUpload As Boolean = False

#End Region

#Region "Additional LoadByX Methods"

    ''' <summary>
    ''' Same as LoadByID but filters on the GUID column. If several rows share the GUID, only the
    ''' first row read is returned.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gideaMobileMoveGuid As Guid, _
                                      ByVal scConnection As SqlClient.SqlConnection, _
                                      Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As DbMove

        Using scCommand As SqlClient.SqlCommand = CreateSelect( _
            New String() {"[eaMobileMoveGuid] = @eaMobileMoveGuid"}, _
            New SqlClient.SqlParameter() {CreateParam("@eaMobileMoveGuid", SqlDbType.UniqueIdentifier, gideaMobileMoveGuid)}, _
            Nothing, _
            scConnection, _
            stTransaction)

            Return LoadFromCommand(scCommand)

        End Using

    End Function

#End Region

#Region "Additional Queries"

#End Region

#Region "Additional Functions"

#End Region

#Region "Storeproc/View Methods"

#End Region

#Region " Ordinals "

    ''' <summary>
    ''' Column positions of the SELECT built by CreateSelect, in the same order the reader
    ''' constructor uses.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const eaMobileMoveID As Integer = 0
        Public Const eaMobileMoveAssetNo As Integer = 1
        Public Const eaMobileMoveSiteCode As Integer = 2
        Public Const eaMobileMoveLocationCode As Integer = 3
        Public Const eaMobileMoveIsConsumable As Integer = 4
        Public Const eaMobileMoveQuantity As Integer = 5
        Public Const eaMobileMoveFromSite As Integer = 6
        Public Const eaMobileMoveFromLocation As Integer = 7
        Public Const eaMobileMoveGuid As Integer = 8
        Public Const eaMobileMoveRowVersion As Integer = 9

        Private Sub New()
            ' This is here to prevent the implicit constructor from defaulting to a public constructor.
        End Sub
    End Class

#End Region

#Region " Async Methods "
#Region " Database Functions "

    ''' <summary>
    ''' Async counterpart of LoadAll; the command is disposed only after the awaited read finishes.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of List(Of DbMove))
        Using scCommand As SqlClient.SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Async counterpart of LoadByID; returns Nothing when no row has the ID.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngeaMobileMoveID As Long, ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of DbMove)
        Using scCommand As SqlClient.SqlCommand = CreateSelect( _
                    New String() {"[eaMobileMoveID] = @eaMobileMoveID"}, _
                    New SqlClient.SqlParameter() {CreateParam("@eaMobileMoveID", SqlDbType.BigInt, lngeaMobileMoveID)}, _
                    Nothing, _
                    scConnection, _
                    stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Mirrors Save step for step, including clearing the flags after the version assignment has
    ''' raised the dirty flag.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlClient.SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' The reader is awaited, but the column values are then read synchronously from
                ' the current row.
                Using drReader As SqlClient.SqlDataReader = Await scCommand.ExecuteReaderAsync()
                    Try
                        If Await drReader.ReadAsync() Then
                            eaMobileMoveID = drReader(0)
                            eaMobileMoveRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        ElseIf m_blnIsDirty Then

            Using scCommand As SqlClient.SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' As in Save, a missing row leaves the scalar Nothing, and GetRowVersion throws
                ' before the flags are cleared.
                eaMobileMoveRowVersion = GetRowVersion(CType(Await scCommand.ExecuteScalarAsync(), Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        End If

    End Function

    ''' <summary>
    ''' Like Delete, it does nothing for a record that has never been saved.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scCommand As SqlClient.SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

#End Region

#Region " Bulk Database Functions "

    ''' <summary>
    ''' Same filtering as the synchronous Save; only new or dirty records are merged and deletes are
    ''' off.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbMove), _
                                           ByVal scConnection As SqlClient.SqlConnection, _
                                           Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Changes)
        Dim lnkTemp As New LinkedList(Of DbMove)
        For Each objRecord In lstRecords
            If objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty Then
                lnkTemp.AddLast(objRecord)
            End If
        Next
        Return Await BulkMergeAsync(lnkTemp.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Like Sync, it deletes every table row whose ID is absent from the list, so an empty list
    ''' empties the table.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbMove), _
                                           ByVal scConnection As SqlClient.SqlConnection, _
                                           Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the count of deleted rows from the joined DELETE.
    ''' </summary>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbMove), _
                                             ByVal scConnection As SqlClient.SqlConnection, _
                                             Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Creating the table and running the merge are awaited, while the upload and the final drop
    ''' run synchronously on the calling thread.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbMove, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Changes)
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Dim objChanges As Changes
        Try
            ' The shared upload numbers the rows by array position, which ProcessMergeAsync needs
            ' for its lookups.
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlClient.SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                objChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        For Each objRecord In atRecords
            objRecord.m_blnIsNew = False
            objRecord.m_blnIsDirty = False
        Next
        Return objChanges
    End Function

    ''' <summary>
    ''' Same sequence as BulkDelete; the Finally drop still runs after the awaited Return.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbMove, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Integer)
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using dtData As DataTable = CreateBulkDeleteTable()
                Dim drRow As DataRow
                For Each objRecord In atRecords
                    drRow = dtData.NewRow()
                    objRecord.SetRowDelete(drRow)
                    dtData.Rows.Add(drRow)
                Next
                Using bcCopy As New SqlClient.SqlBulkCopy(scConnection, SqlClient.SqlBulkCopyOptions.Default, stTransaction)
                    bcCopy.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In dtData.Columns
                        bcCopy.ColumnMappings.Add(New SqlClient.SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next
                    bcCopy.WriteToServer(dtData)
                End Using
            End Using
            Using scDelete As SqlClient.SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return Await scDelete.ExecuteNonQueryAsync()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

#Region " Bulk Database Functions - Merge "

    ''' <summary>
    ''' Async counterpart of ProcessMerge with the same NULL-index skip and action counting.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbMove, ByVal scMerge As SqlClient.SqlCommand, ByVal scConnection As SqlClient.SqlConnection, _
                                                    ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer
        Using drReader As SqlClient.SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                Dim objRecord As DbMove
                While Await drReader.ReadAsync()
                    If Not drReader.IsDBNull(3) Then
                        ' Index from __RecordIndex__, as in the synchronous version; it selects
                        ' the array entry to update.
                        objRecord = atRecords(drReader(3))
                        objRecord.eaMobileMoveID = drReader(0)
                        objRecord.eaMobileMoveRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                    End If
                    Select Case CStr(drReader(2)).ToLower()
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                End While
            Finally
                drReader.Close()
            End Try
        End Using
        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Creates the same #Source layout as CreateMergeSourceTempTable, including the zero-based
    ''' IDENTITY index.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task
        Const CREATESOURCETEMPTABLE As String = "CREATE TABLE [#Source] ([eaMobileMoveID] BIGINT, [eaMobileMoveAssetNo] NVARCHAR(MAX), [eaMobileMoveSiteCode] NVARCHAR(MAX), [eaMobileMoveLocationCode] NVARCHAR(MAX), [eaMobileMoveIsConsumable] BIT, [eaMobileMoveQuantity] INT, [eaMobileMoveFromSite] NVARCHAR(MAX), [eaMobileMoveFromLocation] NVARCHAR(MAX), [eaMobileMoveGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scCommand As New SqlClient.SqlCommand(CREATESOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Creates the one-column ID table used by BulkDeleteAsync.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task
        Const CREATESOURCETEMPTABLE As String = "CREATE TABLE [#Source] ([eaMobileMoveID] BIGINT)"
        Using scCommand As New SqlClient.SqlCommand(CREATESOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Drops #Source with an awaited command; the table must already exist on this connection, or
    ''' the DROP fails.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task
        Const DROPSOURCETEMPTABLE As String = "DROP TABLE [#Source]"
        Using scCommand As New SqlClient.SqlCommand(DROPSOURCETEMPTABLE, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

#End Region
#End Region

#Region " Command Functions "

    ''' <summary>
    ''' Async counterpart of LoadFromCommand; only the first row becomes an object.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlClient.SqlCommand) As Task(Of DbMove)
        Dim objRecord As DbMove = Nothing
        Using drReader As SqlClient.SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                If Await drReader.ReadAsync() Then
                    objRecord = New DbMove(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using
        Return objRecord
    End Function

    ''' <summary>
    ''' Async counterpart of LoadFromCommandList; an empty result gives an empty list.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlClient.SqlCommand) As Task(Of List(Of DbMove))
        Dim objList As New List(Of DbMove)
        Using drReader As SqlClient.SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                While Await drReader.ReadAsync()
                    objList.Add(New DbMove(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using
        Return objList
    End Function

#End Region
#End Region

End Class
