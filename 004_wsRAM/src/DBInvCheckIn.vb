' Maps rows of the eaMobileInvCheckIn table to change-tracked objects and moves them between SQL
' Server and memory, either one record at a time or as whole lists. Property setters record edits
' in a dirty flag and raise PropertyChanged; the reader constructor and successful saves clear the
' new flag, and Save uses the new and dirty flags to choose between INSERT, UPDATE or nothing.
' List methods copy records into a DataTable, bulk-copy it into the session temp table #Source,
' and run a MERGE or a joined DELETE against it, always dropping #Source in a Finally block. Each
' MERGE output row carries the temp table's zero-based row index, so the generated IDs and row
' versions go back to the right objects. Every command runs on the caller's open connection and
' optional transaction, and #Source exists only in that session, so all steps of one bulk call
' must share that connection.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbInvCheckIn
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raised only through RaisePropertyChanged when a setter sees a different value; the reader
    ''' constructor writes the fields directly, so loading a record raises no events.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' CommandTimeout counts seconds, so 1000 * 30 gives every command built here a limit of 30000
    ''' seconds.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 1000 * 30

#Region " Fields / Properties "

    ''' <summary>
    ''' Filled by the reader constructor, by the insert output in Save, or by the MERGE output in
    ''' ProcessMerge; its setter raises PropertyChanged but leaves the dirty flag alone, so changing
    ''' only the ID does not make Save run an UPDATE.
    ''' </summary>
    Private m_lngMobileInvCheckInID As Long
    ''' <summary>
    ''' Column MobileInvCheckInID
    ''' </summary>
    Public Property MobileInvCheckInID() As Long
        Get
            Return m_lngMobileInvCheckInID
        End Get
        Set(ByVal value As Long)
            ' Object.Equals boxes both values and compares them by value, so assigning the same
            ' number again is a no-op that raises no event.
            If Not Object.Equals(m_lngMobileInvCheckInID, value) Then
                m_lngMobileInvCheckInID = value
                Me.RaisePropertyChanged("MobileInvCheckInID")
            End If
        End Set
    End Property
    ''' <summary>
    ''' May hold Nothing; the parameter and row setters send Nothing as DBNull, and the MERGE update
    ''' test treats two NULLs as equal.
    ''' </summary>
    Private m_strMobileInvCheckInAssetNo As String
    ''' <summary>
    ''' Column MobileInvCheckInAssetNo
    ''' </summary>
    Public Property MobileInvCheckInAssetNo() As String
        Get
            Return m_strMobileInvCheckInAssetNo
        End Get
        Set(ByVal value As String)
            ' Only a real change marks the record dirty, so assigning the value a loaded record
            ' already has keeps it clean, and Save then skips the UPDATE round trip.
            If Not Object.Equals(m_strMobileInvCheckInAssetNo, value) Then
                m_strMobileInvCheckInAssetNo = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInAssetNo")
            End If
        End Set
    End Property
    Private m_dMobileInvCheckInScannedDate As Date
    ''' <summary>
    ''' Column MobileInvCheckInScannedDate
    ''' </summary>
    Public Property MobileInvCheckInScannedDate() As Date
        Get
            Return m_dMobileInvCheckInScannedDate
        End Get
        Set(ByVal value As Date)
            If Not Object.Equals(m_dMobileInvCheckInScannedDate, value) Then
                m_dMobileInvCheckInScannedDate = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInScannedDate")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored in the merge temp table as DECIMAL(29,9), so bulk saves keep at most nine decimal
    ''' places.
    ''' </summary>
    Private m_decMobileInvCheckInQty As Decimal
    ''' <summary>
    ''' Column MobileInvCheckInQty
    ''' </summary>
    Public Property MobileInvCheckInQty() As Decimal
        Get
            Return m_decMobileInvCheckInQty
        End Get
        Set(ByVal value As Decimal)
            If Not Object.Equals(m_decMobileInvCheckInQty, value) Then
                m_decMobileInvCheckInQty = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInQty")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Like the asset number, Nothing here becomes NULL in the database.
    ''' </summary>
    Private m_strMobileInvCheckInSite As String
    ''' <summary>
    ''' Column MobileInvCheckInSite
    ''' </summary>
    Public Property MobileInvCheckInSite() As String
        Get
            Return m_strMobileInvCheckInSite
        End Get
        Set(ByVal value As String)
            If Not Object.Equals(m_strMobileInvCheckInSite, value) Then
                m_strMobileInvCheckInSite = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInSite")
            End If
        End Set
    End Property
    Private m_strMobileInvCheckInLocation As String
    ''' <summary>
    ''' Column MobileInvCheckInLocation
    ''' </summary>
    Public Property MobileInvCheckInLocation() As String
        Get
            Return m_strMobileInvCheckInLocation
        End Get
        Set(ByVal value As String)
            If Not Object.Equals(m_strMobileInvCheckInLocation, value) Then
                m_strMobileInvCheckInLocation = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInLocation")
            End If
        End Set
    End Property
    ''' <summary>
    ''' LoadByGuid looks records up by this value, and the MERGE compares it like any other data
    ''' column, not as a key.
    ''' </summary>
    Private m_gMobileInvCheckInGuid As System.Guid
    ''' <summary>
    ''' Column MobileInvCheckInGuid
    ''' </summary>
    Public Property MobileInvCheckInGuid() As System.Guid
        Get
            Return m_gMobileInvCheckInGuid
        End Get
        Set(ByVal value As System.Guid)
            If Not Object.Equals(m_gMobileInvCheckInGuid, value) Then
                m_gMobileInvCheckInGuid = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInGuid")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Holds the eight bytes of the table's row-version column read as one unsigned number by
    ''' GetRowVersion; it is 0 when the column was NULL on load.
    ''' </summary>
    Private m_lngMobileInvCheckInRowVersion As ULong
    ''' <summary>
    ''' Column MobileInvCheckInRowVersion
    ''' </summary>
    Public Property MobileInvCheckInRowVersion() As ULong
        Get
            Return m_lngMobileInvCheckInRowVersion
        End Get
        Private Set(ByVal value As ULong)
            ' The setter is private, so only loads and saves change the value; because it also
            ' sets the dirty flag, every caller here clears m_blnIsDirty again after assigning the
            ' server's value.
            If Not Object.Equals(m_lngMobileInvCheckInRowVersion, value) Then
                m_lngMobileInvCheckInRowVersion = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("MobileInvCheckInRowVersion")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain auto property with no change notification; none of the load, save or delete methods
    ''' read or write it.
    ''' </summary>
    Public Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' Starts True so an object made with the public constructor is inserted on its first Save; the
    ''' reader constructor and successful saves set it False, and Delete does nothing while it is
    ''' True.
    ''' </summary>
    Private m_blnIsNew As Boolean = True
    ''' <summary>
    ''' Set by every data setter except the ID; single Save only runs an UPDATE when it is True, and
    ''' list Save only sends records that are new or dirty.
    ''' </summary>
    Private m_blnIsDirty As Boolean
    ''' <summary>
    ''' Defines column indicies in CommandBehaviour.SchemaOnly select command
    ''' </summary>
    Protected NotInheritable Class Ordinals

        ''' <summary>
        ''' Positions match the column order of the SELECT in CreateSelect, from the ID at 0 to the
        ''' row version at 7; the reader constructor uses the same numbers literally, so reordering
        ''' the SELECT means changing both.
        ''' </summary>
        Public Const MobileInvCheckInID As Integer = 0
        Public Const MobileInvCheckInAssetNo As Integer = 1
        Public Const MobileInvCheckInScannedDate As Integer = 2
        Public Const MobileInvCheckInQty As Integer = 3
        Public Const MobileInvCheckInSite As Integer = 4
        Public Const MobileInvCheckInLocation As Integer = 5
        Public Const MobileInvCheckInGuid As Integer = 6
        Public Const MobileInvCheckInRowVersion As Integer = 7

        ''' <summary>
        ''' A private constructor keeps this holder of constants from being instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

    End Class

#End Region

#Region " Constructors  "

    ''' <summary>
    ''' Leaves every field at its default with m_blnIsNew True, so Save will INSERT this object.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads the reader's current row by position, so the caller must already have called Read and
    ''' the command must select columns in CreateSelect's order; only the row-version column is
    ''' checked for DBNull, and the other casts expect non-null values.
    ''' </summary>
    Protected Sub New(ByVal drReader As System.Data.SqlClient.SqlDataReader)

        Me.m_lngMobileInvCheckInID = CType(drReader(0), Long)
        Me.m_strMobileInvCheckInAssetNo = CType(drReader(1), String)
        Me.m_dMobileInvCheckInScannedDate = CDate(drReader(2))
        Me.m_decMobileInvCheckInQty = CDec(drReader(3))
        Me.m_strMobileInvCheckInSite = CType(drReader(4), String)
        Me.m_strMobileInvCheckInLocation = CType(drReader(5), String)
        Me.m_gMobileInvCheckInGuid = CType(drReader(6), System.Guid)
        ' A NULL row version gives 0; otherwise the byte array goes through GetRowVersion.
        Me.m_lngMobileInvCheckInRowVersion = If(drReader.IsDBNull(7), 0, GetRowVersion(CType(drReader(7), Byte())))
        ' A record built from a database row already exists there, so Save will UPDATE it instead
        ' of inserting, and Delete can remove it.
        Me.m_blnIsNew = False
    End Sub

#End Region

#Region " Private / Protected methods "

    ''' <summary>
    ''' Protected, so derived classes can raise change notifications with the same event arguments.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Set's the parameters for a insert command
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)

        ' Parameters are set by index in the order CreateInsert adds them, 0 for the asset number
        ' through 5 for the Guid; If(CObj(...), DBNull.Value) turns a Nothing string into DBNull,
        ' because a parameter whose Value is Nothing counts as not supplied.
        scCommand.Parameters(0).Value = If(CObj(Me.m_strMobileInvCheckInAssetNo), DBNull.Value)
        scCommand.Parameters(1).Value = Me.m_dMobileInvCheckInScannedDate
        scCommand.Parameters(2).Value = Me.m_decMobileInvCheckInQty
        scCommand.Parameters(3).Value = If(CObj(Me.m_strMobileInvCheckInSite), DBNull.Value)
        scCommand.Parameters(4).Value = If(CObj(Me.m_strMobileInvCheckInLocation), DBNull.Value)
        scCommand.Parameters(5).Value = Me.m_gMobileInvCheckInGuid

    End Sub

    ''' <summary>
    ''' Set's the parameters for a update command
    ''' </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)

        ' Index 0 is the ID used by the WHERE clause, so every data column sits one index later
        ' than in SetParamsInsert, matching the Add order in CreateUpdate.
        scCommand.Parameters(0).Value = Me.m_lngMobileInvCheckInID
        scCommand.Parameters(1).Value = If(CObj(Me.m_strMobileInvCheckInAssetNo), DBNull.Value)
        scCommand.Parameters(2).Value = Me.m_dMobileInvCheckInScannedDate
        scCommand.Parameters(3).Value = Me.m_decMobileInvCheckInQty
        scCommand.Parameters(4).Value = If(CObj(Me.m_strMobileInvCheckInSite), DBNull.Value)
        scCommand.Parameters(5).Value = If(CObj(Me.m_strMobileInvCheckInLocation), DBNull.Value)
        scCommand.Parameters(6).Value = Me.m_gMobileInvCheckInGuid

    End Sub

    ''' <summary>
    ''' Set's the parameters for a delete command
    ''' </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)

        ' The only parameter CreateDelete defines is the ID.
        scCommand.Parameters(0).Value = Me.m_lngMobileInvCheckInID

    End Sub

    ''' <summary>
    ''' Set's a data rows values for a merge table
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)

        ' Column positions follow CreateBulkMergeTable; the row version is not copied because
        ' #Source has no column for it. An unsaved record carries the ID it was constructed with,
        ' 0 by default, and the MERGE ON clause compares that with existing IDs.
        drRow(0) = Me.m_lngMobileInvCheckInID
        drRow(1) = Me.m_strMobileInvCheckInAssetNo
        drRow(2) = Me.m_dMobileInvCheckInScannedDate
        drRow(3) = Me.m_decMobileInvCheckInQty
        drRow(4) = Me.m_strMobileInvCheckInSite
        drRow(5) = Me.m_strMobileInvCheckInLocation
        drRow(6) = Me.m_gMobileInvCheckInGuid

    End Sub

    ''' <summary>
    ''' Set's a data rows values for a delete table
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)

        ' The ID is all the joined DELETE needs.
        drRow(0) = Me.m_lngMobileInvCheckInID

    End Sub

    ''' <summary>
    ''' Reads the row version from a table row version byte array
    ''' </summary>
    Private Shared Function GetRowVersion(ByVal abytInput As Byte()) As ULong

        ' SQL Server stores the row version big-endian, while BitConverter reads little-endian on
        ' common hardware, hence the reversal: bytes 00 00 00 00 00 00 07 D1 become D1 07 00 00 00
        ' 00 00 00, read as 0x7D1 = 2001. Reverse changes the caller's array in place, and fewer
        ' than eight bytes make ToUInt64 throw.
        System.Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)

    End Function

#End Region

#Region " Load "

    ''' <summary>
    ''' Loads all eaMobileInvCheckIn objects from the database
    ''' </summary>
    ''' <returns>A collection of all eaMobileInvCheckIn objects</returns>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbInvCheckIn)

        ' No WHERE and no ORDER BY, so every row of the table comes back in whatever order the
        ' server returns it.
        Using cmdLoad As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(cmdLoad)
        End Using

    End Function

    ''' <summary>
    ''' Load a single eaMobileInvCheckIn
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngMobileInvCheckInID As Long, ByVal scConnection As SqlConnection, _
        Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInvCheckIn

        ' The ID goes in as a BigInt parameter and the WHERE text holds only its placeholder;
        ' LoadFromCommand returns Nothing when no row matches.
        Using cmdLoad As SqlCommand = CreateSelect( _
                New String() {"[MobileInvCheckInID] = @MobileInvCheckInID"}, _
                New SqlParameter() {CreateParam("@MobileInvCheckInID", SqlDbType.BigInt, lngMobileInvCheckInID)}, _
                Nothing, scConnection, stTransaction)

            ' Returning inside Using still disposes the command, but only after LoadFromCommand
            ' has finished reading.
            Return LoadFromCommand(cmdLoad)
        End Using

    End Function

#End Region

#Region " Save "

    ''' <summary>
    ''' Inserts a new record, updates a loaded record only when it is dirty, and otherwise does
    ''' nothing, so saving a clean loaded record costs no round trip.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        If Me.m_blnIsNew Then
            Using cmdInsert As SqlCommand = CreateInsert(scConnection, stTransaction)

                Me.SetParamsInsert(cmdInsert)

                ' The insert batch ends by selecting from @Output, so the reader returns one row
                ' holding the new identity and row version that the server generated.
                Using drReader As SqlDataReader = cmdInsert.ExecuteReader
                    Try
                        If drReader.Read Then
                            ' Assigning through the properties raises PropertyChanged for the new
                            ' ID and row version, so bound views refresh.
                            Me.MobileInvCheckInID = CType(drReader(0), Long)
                            Me.MobileInvCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))

                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                ' The flags are cleared only after the reader closes without error; if the command
                ' throws they keep their values, and a retry will insert again.
                Me.m_blnIsNew = False
                Me.m_blnIsDirty = False

            End Using
        Else
            If Me.m_blnIsDirty Then
                Using cmdUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)

                    Me.SetParamsUpdate(cmdUpdate)

                    ' ExecuteScalar returns the first column of the first @Output row, the updated
                    ' row version. If the ID matches no row, @Output is empty, ExecuteScalar
                    ' returns Nothing, GetRowVersion throws, and the flags stay set.
                    Me.MobileInvCheckInRowVersion = GetRowVersion(DirectCast(cmdUpdate.ExecuteScalar, Byte()))

                    Me.m_blnIsNew = False
                    Me.m_blnIsDirty = False

                End Using
            End If
        End If

    End Sub

#End Region

#Region " Delete "

    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' An object that was never saved has no row to remove, so no command is sent; afterwards
        ' the flags are left unchanged.
        If Not Me.m_blnIsNew Then
            Using cmdDelete As SqlCommand = CreateDelete(scConnection, stTransaction)

                Me.SetParamsDelete(cmdDelete)
                cmdDelete.ExecuteNonQuery()

            End Using
        End If

    End Sub

#End Region

#Region " Save Collection "

    ' Saves a collection using bulk merge
    Public Shared Function Save(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        Dim tRecord As DbInvCheckIn
        ' Collected into a list and then an array, because the array position of each record
        ' becomes its __RecordIndex__ in #Source.
        Dim llsRecords As LinkedList(Of DbInvCheckIn) = New LinkedList(Of DbInvCheckIn)

        ' filter data collection to only new and dirty records
        For Each tRecord In lstRecords
            ' Private fields of other instances are readable here because the code is inside the
            ' same class.
            If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then
                llsRecords.AddLast(tRecord)
            End If
        Next

        ' Insert and update are on and delete is off, so table rows whose IDs are missing from the
        ' list are left untouched.
        Return BulkMerge(llsRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ' Saves collection using bulk merge
    Public Shared Function Sync(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        ' Sends every record with delete enabled and no partition fields, so WHEN NOT MATCHED BY
        ' SOURCE removes every table row whose ID is not in the list; an empty list removes every
        ' row of eaMobileInvCheckIn.
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

    End Function

#End Region

#Region " Delete Collection "

    ' Deletes collection using bulk delete
    Public Shared Function Delete(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer

        ' Returns the number of rows the server deleted; IDs with no matching row add nothing to
        ' it.
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)

    End Function

#End Region

#Region " Bulk Save "

    ''' <summary>
    ''' The steps must run in this order: create #Source, bulk-copy the records into it, run the
    ''' MERGE and read its output, then drop #Source.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords() As DbInvCheckIn, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim tResults As Changes
        Dim tRecord As DbInvCheckIn

        ' create temp table
        CreateMergeSourceTempTable(scConnection, stTransaction)

        ' #Source is created before Try, so a failed CREATE does not lead to dropping a table that
        ' was never made; once it exists, Finally drops it even if the upload or merge fails, so a
        ' later call on the same connection can create it again.
        Try
            ' upload records to temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' setup merge command
            Using cmdMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                ' ProcessMerge writes generated IDs and row versions back into atRecords by index,
                ' so atRecords must be the same array that was uploaded.
                tResults = ProcessMerge(atRecords, cmdMerge, scConnection, stTransaction)

            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' reset records
        For Each tRecord In atRecords
            ' Runs only when nothing above threw, and marks every passed record saved, including
            ' those the MERGE skipped because no column differed.
            tRecord.m_blnIsNew = False
            tRecord.m_blnIsDirty = False
        Next

        Return tResults

    End Function

    ''' <summary>
    ''' Same temp-table lifecycle as BulkMerge, but #Source holds only IDs and the command is a
    ''' DELETE joined to it.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords() As DbInvCheckIn, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer

        Dim tRecord As DbInvCheckIn
        Dim drRecord As DataRow
        Dim intAffected As Integer

        ' create temp table
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try
            ' upload records to temp table
            Using dtBulkDelete As DataTable = CreateBulkDeleteTable()

                ' add records to data table
                For Each tRecord In atRecords
                    ' NewRow takes its columns from the table; the row only becomes part of the
                    ' upload once Rows.Add is called.
                    drRecord = dtBulkDelete.NewRow
                    tRecord.SetRowDelete(drRecord)
                    dtBulkDelete.Rows.Add(drRecord)
                Next

                ' bulkupload data table to server
                Using sbcSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    ' setup destination table from data table
                    sbcSource.DestinationTableName = "#Source"

                    ' map columns
                    For Each dcColumn As DataColumn In dtBulkDelete.Columns
                        ' Columns are mapped by name, so the DataTable column names must match the
                        ' #Source column names exactly.
                        sbcSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    ' upload data table
                    sbcSource.WriteToServer(dtBulkDelete)

                End Using
            End Using

            ' setup delete command
            Using cmdDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                ' ExecuteNonQuery returns the number of table rows the join removed.
                intAffected = cmdDelete.ExecuteNonQuery

            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intAffected

    End Function

    Private Shared Function ProcessMerge(ByVal atRecords() As DbInvCheckIn, ByVal scMerge As SqlCommand, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader = scMerge.ExecuteReader()
            Try
                While drReader.Read()

                    ' update identity columns
                    If Not drReader.IsDBNull(3) Then
                        ' __RecordIndex__ is IDENTITY(0, 1) in #Source and rows are bulk-copied in
                        ' array order, so index 3 refers to atRecords(3); a deleted target row has
                        ' no source row, its index is NULL, and this write-back is skipped.
                        With atRecords(CType(drReader(3), Integer))
                            ' Going through the properties raises events and marks the record
                            ' dirty again, which BulkMerge clears once the merge finishes.
                            .MobileInvCheckInID = CType(drReader(0), Long)
                            .MobileInvCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End With
                    End If

                    ' $action yields INSERT, UPDATE or DELETE; it is lowercased before comparing,
                    ' and any other text counts toward nothing.
                    Select Case CType(drReader(2), String).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        ' For example, two inserts and one update give Changes with Inserted 2, Updated 1, Deleted
        ' 0 and Total 3.
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary>
    ''' Copies the records into a DataTable and bulk-copies it into #Source, which must already
    ''' exist on this connection and transaction.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbInvCheckIn, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim tRecord As DbInvCheckIn
        Dim drRecord As DataRow

        ' create data table
        Using dtBulkMerge As DataTable = CreateBulkMergeTable()

            ' add records to data table
            For Each tRecord In atRecords
                ' Row order in the DataTable follows the array, which is what ties each
                ' __RecordIndex__ back to a record.
                drRecord = dtBulkMerge.NewRow
                tRecord.SetRowMerge(drRecord)
                dtBulkMerge.Rows.Add(drRecord)
            Next

            ' bulkupload data table to server
            Using sbcSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                ' setup destination table from data table
                sbcSource.DestinationTableName = "#Source"

                ' map columns
                For Each dcColumn As DataColumn In dtBulkMerge.Columns
                    ' The DataTable has no __RecordIndex__ column, so name mapping leaves that
                    ' column for the identity to fill.
                    sbcSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                ' upload data table
                sbcSource.WriteToServer(dtBulkMerge)

            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Creates source temp table for merging
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' A # name makes a local temp table seen only by this session; IDENTITY(0, 1) numbers the
        ' uploaded rows 0, 1, 2 in insert order, which is the index ProcessMerge uses.
        Dim strSQL As String _
            = "CREATE TABLE [#Source] ([MobileInvCheckInID] BIGINT, [MobileInvCheckInAssetNo] VARCHAR(MAX), [MobileInvCheckInScannedDate] DATETIME, [MobileInvCheckInQty] DECIMAL(29,9), [MobileInvCheckInSite] VARCHAR(MAX), [MobileInvCheckInLocation] VARCHAR(MAX), [MobileInvCheckInGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            ' Every command here uses SQLTIMEOUT so long bulk operations are not cut off at the
            ' default timeout.
            cmdCreate.CommandTimeout = SQLTIMEOUT
            cmdCreate.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Creates source temp table for deleting
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' The delete table needs only the ID, the join key of CreateBulkDelete.
        Dim strSQL As String _
            = "CREATE TABLE [#Source] ([MobileInvCheckInID] BIGINT)"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            cmdCreate.CommandTimeout = SQLTIMEOUT
            cmdCreate.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Drops source temp table for merging/deleting
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        ' Called from Finally blocks, so it runs after both successful and failed merges and
        ' deletes.
        Const strSQL As String = "DROP TABLE [#Source]"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            cmdCreate.CommandTimeout = SQLTIMEOUT
            cmdCreate.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Create's bulk mergering data table
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable

        ' The function name serves as the return variable; the column names must match #Source
        ' because the bulk copy maps by name.
        CreateBulkMergeTable = New DataTable("eaMobileInvCheckIn")

        ' add columns to datatable
        With CreateBulkMergeTable.Columns
            .Add("MobileInvCheckInID", GetType(Long))
            .Add("MobileInvCheckInAssetNo", GetType(String))
            .Add("MobileInvCheckInScannedDate", GetType(Date))
            .Add("MobileInvCheckInQty", GetType(Decimal))
            .Add("MobileInvCheckInSite", GetType(String))
            .Add("MobileInvCheckInLocation", GetType(String))
            .Add("MobileInvCheckInGuid", GetType(System.Guid))
        End With

    End Function

    ''' <summary>
    ''' Create's bulk deleting data table
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable

        ' Holds a single ID column, matching the #Source built by CreateDeleteSourceTempTable.
        CreateBulkDeleteTable = New DataTable("eaMobileInvCheckIn")

        ' add columns to datatable
        With CreateBulkDeleteTable.Columns
            .Add("MobileInvCheckInID", GetType(Long))
        End With

    End Function

#End Region

#Region " Load Methods "

    ''' <summary>
    ''' Loads a DbInvCheckIn from a SqlCommand
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbInvCheckIn

        ' Only the first row is read; when the command returns no rows the result is Nothing.
        Dim tRecord As DbInvCheckIn = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    tRecord = New DbInvCheckIn(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return tRecord

    End Function

    ''' <summary>
    ''' Loads a DbInvCheckIn's collection from a SqlCommand
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbInvCheckIn)

        ' Builds one object per row, giving an empty list when there are no rows.
        Dim tResults As New List(Of DbInvCheckIn)

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                While drReader.Read
                    tResults.Add(New DbInvCheckIn(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return tResults

    End Function

#End Region

#Region " Command Methods "

    ''' <summary>
    ''' Generates a database agnostic parameter
    ''' </summary>
    Protected Shared Function CreateParam( _
        ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter

        ' The type is set explicitly, so the value is sent as that SQL type without inference from
        ' the .NET value.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    ''' <summary>
    ''' Create's a select SqlCommand
    ''' </summary>
    Protected Shared Function CreateSelect( _
        ByVal astrWhere() As String, ByVal aspParams() As SqlParameter, ByVal astrSort() As String, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String

        ' The column order here is what Ordinals and the reader constructor rely on.
        strSQL = _
            "SELECT [MobileInvCheckInID], [MobileInvCheckInAssetNo], [MobileInvCheckInScannedDate], [MobileInvCheckInQty], [MobileInvCheckInSite], [MobileInvCheckInLocation], [MobileInvCheckInGuid], [MobileInvCheckInRowVersion]" & ControlChars.NewLine & _
            "FROM [eaMobileInvCheckIn]"

        ' add in where clause
        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then
            ' For {"a", "b"} this adds "WHERE (a)" and "AND (b)" on separate lines; the strings
            ' are inserted as raw SQL, so values belong in aspParams and only placeholders in the
            ' text.
            strSQL &= ControlChars.NewLine & "WHERE (" & String.Join(")" & ControlChars.NewLine & "AND (", astrWhere) & ")"
        End If

        ' add in sort
        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then
            ' Sort strings are joined with commas and inserted as raw SQL as well.
            strSQL &= ControlChars.NewLine & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdSelect.CommandTimeout = SQLTIMEOUT

        ' add in params
        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then cmdSelect.Parameters.AddRange(aspParams)

        ' The caller owns the returned command and must dispose it; every caller here wraps it in
        ' Using.
        Return cmdSelect

    End Function

    ''' <summary>
    ''' Create's a insert SqlCommand
    ''' </summary>
    Private Shared Function CreateInsert( _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' The ID and row version are not in the INSERT list because the server generates them;
        ' OUTPUT INSERTED captures them into @Output for Save to read.
        Dim strSQL As String
        ' create insert query

        strSQL = _
"DECLARE @Output TABLE([MobileInvCheckInID] BIGINT, [MobileInvCheckInRowVersion] VARBINARY(8));" & ControlChars.NewLine & _
"INSERT INTO [eaMobileInvCheckIn] ([MobileInvCheckInAssetNo], [MobileInvCheckInScannedDate], [MobileInvCheckInQty], [MobileInvCheckInSite], [MobileInvCheckInLocation], [MobileInvCheckInGuid])" & ControlChars.NewLine & _
"OUTPUT INSERTED.[MobileInvCheckInID], INSERTED.[MobileInvCheckInRowVersion] INTO @Output" & ControlChars.NewLine & _
"VALUES (@MobileInvCheckInAssetNo, @MobileInvCheckInScannedDate, @MobileInvCheckInQty, @MobileInvCheckInSite, @MobileInvCheckInLocation, @MobileInvCheckInGuid);" & ControlChars.NewLine & _
"SELECT * FROM @Output"

        ' create a command object
        Dim cmdInsert As New SqlCommand(strSQL, scConnection, stTransaction)
        ' Parameters below are added with names and types but no values; SetParamsInsert fills
        ' them by index.
        cmdInsert.CommandTimeout = SQLTIMEOUT


        ' setup parameters for command object

        cmdInsert.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar)
        ' The Add order here fixes the indexes used in SetParamsInsert, so both must change
        ' together.
        cmdInsert.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime)
        cmdInsert.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal)
        cmdInsert.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar)
        cmdInsert.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar)
        cmdInsert.Parameters.Add("@MobileInvCheckInGuid", SqlDbType.UniqueIdentifier)

        Return cmdInsert

    End Function

    ''' <summary>
    ''' Create's a update SqlCommand
    ''' </summary>
    Private Shared Function CreateUpdate( _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Rewrites every data column of the row with the given ID and captures the row version the
        ' server assigns to the changed row.
        Dim strSQL As String
        ' create update query
        strSQL = _
            "DECLARE @Output TABLE([MobileInvCheckInRowVersion] VARBINARY(8));" & ControlChars.NewLine & _
            "UPDATE [eaMobileInvCheckIn]" & ControlChars.NewLine & _
            "SET [MobileInvCheckInAssetNo] = @MobileInvCheckInAssetNo, [MobileInvCheckInScannedDate] = @MobileInvCheckInScannedDate, [MobileInvCheckInQty] = @MobileInvCheckInQty, [MobileInvCheckInSite] = @MobileInvCheckInSite, [MobileInvCheckInLocation] = @MobileInvCheckInLocation, [MobileInvCheckInGuid] = @MobileInvCheckInGuid" & ControlChars.NewLine & _
            "OUTPUT INSERTED.[MobileInvCheckInRowVersion] INTO @Output" & ControlChars.NewLine & _
            "WHERE [MobileInvCheckInID] = @MobileInvCheckInID;" & ControlChars.NewLine & _
            "SELECT * FROM @Output"

        ' create a command object
        Dim cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The ID parameter is added first, matching index 0 in SetParamsUpdate.
        cmdUpdate.CommandTimeout = SQLTIMEOUT


        ' setup parameters for command object

        cmdUpdate.Parameters.Add("@MobileInvCheckInID", SqlDbType.BigInt)
        ' Data parameters follow in the same order as SetParamsUpdate writes them.
        cmdUpdate.Parameters.Add("@MobileInvCheckInAssetNo", SqlDbType.VarChar)
        cmdUpdate.Parameters.Add("@MobileInvCheckInScannedDate", SqlDbType.DateTime)
        cmdUpdate.Parameters.Add("@MobileInvCheckInQty", SqlDbType.Decimal)
        cmdUpdate.Parameters.Add("@MobileInvCheckInSite", SqlDbType.VarChar)
        cmdUpdate.Parameters.Add("@MobileInvCheckInLocation", SqlDbType.VarChar)
        cmdUpdate.Parameters.Add("@MobileInvCheckInGuid", SqlDbType.UniqueIdentifier)

        Return cmdUpdate

    End Function

    ''' <summary>
    ''' Create's a delete SqlCommand
    ''' </summary>
    Private Shared Function CreateDelete( _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Deletes at most the single row with the given ID.
        Const strSQL As String = _
            "DELETE FROM [eaMobileInvCheckIn]" & ControlChars.NewLine & _
            "WHERE [MobileInvCheckInID] = @MobileInvCheckInID"

        ' create a command object
        Dim cmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdDelete.CommandTimeout = SQLTIMEOUT

        ' setup parameters for command object

        cmdDelete.Parameters.Add("@MobileInvCheckInID", SqlDbType.BigInt)

        Return cmdDelete

    End Function

    ''' <summary>
    ''' Create's a bulk merge SqlCommand
    ''' </summary>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
        ByVal astrPartitionFields() As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Built from the flags: insert adds WHEN NOT MATCHED BY TARGET, delete adds WHEN NOT
        ' MATCHED BY SOURCE, and update adds WHEN MATCHED with a change test.
        Dim strSQL As String

        ' create merge query
        strSQL = _
            "DECLARE @Output TABLE([MobileInvCheckInID] BIGINT, [MobileInvCheckInRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & ControlChars.NewLine & _
            "MERGE INTO [eaMobileInvCheckIn] AS d" & ControlChars.NewLine & _
            "USING [#Source] AS s" & ControlChars.NewLine & _
            "ON (d.[MobileInvCheckInID] = s.[MobileInvCheckInID])" & ControlChars.NewLine

        ' add in partitioning fields, to support partial mergering
        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' For {"Site"} this adds AND (d.[Site] = s.[Site]) to the ON clause; every caller here
            ' passes Nothing, so matching is on the ID alone.
            strSQL &= "AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & ControlChars.NewLine
        End If

        ' add insert condition
        If blnInsert Then
            ' The ID and row version are left out of the INSERT so the server generates them, and
            ' OUTPUT returns them.
            strSQL &= "WHEN NOT MATCHED BY TARGET" & ControlChars.NewLine
            strSQL &= "    THEN INSERT ([MobileInvCheckInAssetNo], [MobileInvCheckInScannedDate], [MobileInvCheckInQty], [MobileInvCheckInSite], [MobileInvCheckInLocation], [MobileInvCheckInGuid])" & ControlChars.NewLine
            strSQL &= "    VALUES (s.[MobileInvCheckInAssetNo], s.[MobileInvCheckInScannedDate], s.[MobileInvCheckInQty], s.[MobileInvCheckInSite], s.[MobileInvCheckInLocation], s.[MobileInvCheckInGuid])" & ControlChars.NewLine
        End If

        ' add delete condition
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, deletion is limited to target rows whose fields equal
                ' parameters named @ plus the field name.
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = @" & strField).ToArray) & ")" & ControlChars.NewLine
            Else
                ' Without partition fields, any target row whose ID is absent from #Source is
                ' deleted.
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & ControlChars.NewLine
            End If
            strSQL &= "    THEN DELETE" & ControlChars.NewLine
        End If

        ' add update condition
        If blnUpdate Then
            ' Each column is compared NULL-safely: two NULLs count as equal, NULL against a value
            ' counts as different, and strings compare under COLLATE DATABASE_DEFAULT so
            ' temp-table and table collations can be compared. If every column matches, the row is
            ' neither updated nor output.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[MobileInvCheckInAssetNo] IS NOT NULL AND s.[MobileInvCheckInAssetNo] IS NOT NULL AND d.[MobileInvCheckInAssetNo] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckInAssetNo] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckInAssetNo] IS NULL AND s.[MobileInvCheckInAssetNo] IS NULL))) OR (NOT ((d.[MobileInvCheckInScannedDate] IS NOT NULL AND s.[MobileInvCheckInScannedDate] IS NOT NULL AND d.[MobileInvCheckInScannedDate] = s.[MobileInvCheckInScannedDate]) OR (d.[MobileInvCheckInScannedDate] IS NULL AND s.[MobileInvCheckInScannedDate] IS NULL))) OR (NOT ((d.[MobileInvCheckInQty] IS NOT NULL AND s.[MobileInvCheckInQty] IS NOT NULL AND d.[MobileInvCheckInQty] = s.[MobileInvCheckInQty]) OR (d.[MobileInvCheckInQty] IS NULL AND s.[MobileInvCheckInQty] IS NULL))) OR (NOT ((d.[MobileInvCheckInSite] IS NOT NULL AND s.[MobileInvCheckInSite] IS NOT NULL AND d.[MobileInvCheckInSite] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckInSite] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckInSite] IS NULL AND s.[MobileInvCheckInSite] IS NULL))) OR (NOT ((d.[MobileInvCheckInLocation] IS NOT NULL AND s.[MobileInvCheckInLocation] IS NOT NULL AND d.[MobileInvCheckInLocation] COLLATE DATABASE_DEFAULT = s.[MobileInvCheckInLocation] COLLATE DATABASE_DEFAULT) OR (d.[MobileInvCheckInLocation] IS NULL AND s.[MobileInvCheckInLocation] IS NULL))) OR (NOT ((d.[MobileInvCheckInGuid] IS NOT NULL AND s.[MobileInvCheckInGuid] IS NOT NULL AND d.[MobileInvCheckInGuid] = s.[MobileInvCheckInGuid]) OR (d.[MobileInvCheckInGuid] IS NULL AND s.[MobileInvCheckInGuid] IS NULL))))" & ControlChars.NewLine
            strSQL &= "    THEN UPDATE SET d.[MobileInvCheckInAssetNo] = s.[MobileInvCheckInAssetNo], d.[MobileInvCheckInScannedDate] = s.[MobileInvCheckInScannedDate], d.[MobileInvCheckInQty] = s.[MobileInvCheckInQty], d.[MobileInvCheckInSite] = s.[MobileInvCheckInSite], d.[MobileInvCheckInLocation] = s.[MobileInvCheckInLocation], d.[MobileInvCheckInGuid] = s.[MobileInvCheckInGuid]" & ControlChars.NewLine
        End If

        ' For deleted rows the INSERTED columns and s.[__RecordIndex__] are NULL, which
        ' ProcessMerge checks at column 3; the semicolon ends the MERGE statement.
        strSQL &= "OUTPUT INSERTED.[MobileInvCheckInID], INSERTED.[MobileInvCheckInRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & ControlChars.NewLine
        ' Returns the captured rows as the result set that ProcessMerge reads.
        strSQL &= "SELECT * FROM @Output"

        Dim cmdMerge As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdMerge.CommandTimeout = SQLTIMEOUT

        Return cmdMerge

    End Function

    ''' <summary>
    ''' Create's a bulk delete SqlCommand
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' create delete query
        Const strSQL As String = _
            "DELETE d" & ControlChars.NewLine & _
            "FROM [eaMobileInvCheckIn] d" & ControlChars.NewLine & _
            "INNER JOIN [#Source] s ON d.[MobileInvCheckInID] = s.[MobileInvCheckInID]"

        ' The command has no parameters because the IDs come from #Source.
        Dim cmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdDelete.CommandTimeout = SQLTIMEOUT

        Return cmdDelete

    End Function

#End Region

    ''' <summary>
    ''' Loads by the Guid column instead of the ID; if several rows share a Guid, only the first one
    ''' returned is used.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidMobileInvCheckInGuid As System.Guid, ByVal scConnection As SqlConnection, _
    Optional ByVal stTransaction As SqlTransaction = Nothing) As DbInvCheckIn

        Using cmdLoad As SqlCommand = CreateSelect( _
                New String() {"[MobileInvCheckInGuid] = @MobileInvCheckInGuid"}, _
                New SqlParameter() {CreateParam("@MobileInvCheckInGuid", SqlDbType.UniqueIdentifier, gidMobileInvCheckInGuid)}, _
                Nothing, scConnection, stTransaction)

            Return LoadFromCommand(cmdLoad)
        End Using

    End Function

    ''' <summary>
    ''' Counts the actions of a single bulk merge as reported by the output of ProcessMerge.
    ''' </summary>
    Public Structure Changes

        ' count of total changes made
        Public Total As Integer
        ' count of inserted records
        Public Inserted As Integer
        ' count of updated records
        Public Updated As Integer
        ' count of deleted records
        Public Deleted As Integer

        ''' <summary>
        ''' Total is worked out once here, so changing a count field afterwards leaves Total
        ''' unchanged.
        ''' </summary>
        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub

    End Structure

#Region " Async methods "

    ''' <summary>
    ''' Loads all eaMobileInvCheckIn objects from the database
    ''' </summary>
    ''' <returns>A collection of all eaMobileInvCheckIn objects</returns>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbInvCheckIn))

        ' Same query as LoadAll, with the reader opened and advanced asynchronously.
        Using cmdLoad As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(cmdLoad)
        End Using

    End Function

    ''' <summary>
    ''' Load a single eaMobileInvCheckIn
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngMobileInvCheckInID As Long, ByVal scConnection As SqlConnection, _
        Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbInvCheckIn)

        ' Same parameterized lookup as LoadByID; the command is disposed after the awaited read
        ' completes.
        Using cmdLoad As SqlCommand = CreateSelect( _
                New String() {"[MobileInvCheckInID] = @MobileInvCheckInID"}, _
                New SqlParameter() {CreateParam("@MobileInvCheckInID", SqlDbType.BigInt, lngMobileInvCheckInID)}, _
                Nothing, scConnection, stTransaction)

            Return Await LoadFromCommandAsync(cmdLoad)
        End Using

    End Function

    ''' <summary>
    ''' Same decision and flag handling as the synchronous Save, with the command executions
    ''' awaited.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If Me.m_blnIsNew Then
            Using cmdInsert As SqlCommand = CreateInsert(scConnection, stTransaction)

                Me.SetParamsInsert(cmdInsert)

                ' The reader yields the single @Output row holding the new ID and row version.
                Using drReader As SqlDataReader = Await cmdInsert.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            Me.MobileInvCheckInID = CType(drReader(0), Long)
                            Me.MobileInvCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))

                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                ' Flags are cleared only after the awaited insert and read succeed.
                Me.m_blnIsNew = False
                Me.m_blnIsDirty = False

            End Using
        Else
            If Me.m_blnIsDirty Then
                Using cmdUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)

                    Me.SetParamsUpdate(cmdUpdate)

                    ' An empty @Output gives Nothing from ExecuteScalarAsync and GetRowVersion
                    ' throws, so the flags stay set, as in Save.
                    Me.MobileInvCheckInRowVersion = GetRowVersion(DirectCast(Await cmdUpdate.ExecuteScalarAsync, Byte()))

                    Me.m_blnIsNew = False
                    Me.m_blnIsDirty = False

                End Using
            End If
        End If

    End Function

    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        ' Nothing is sent for an object that was never saved.
        If Not Me.m_blnIsNew Then
            Using cmdDelete As SqlCommand = CreateDelete(scConnection, stTransaction)

                Me.SetParamsDelete(cmdDelete)
                Await cmdDelete.ExecuteNonQueryAsync()

            End Using
        End If

    End Function

    ' Saves a collection using bulk merge
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        ' Filters to new or dirty records before the bulk merge, as the synchronous Save does.
        Dim tRecord As DbInvCheckIn
        Dim llsRecords As LinkedList(Of DbInvCheckIn) = New LinkedList(Of DbInvCheckIn)

        ' filter data collection to only new and dirty records
        For Each tRecord In lstRecords
            If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then
                llsRecords.AddLast(tRecord)
            End If
        Next

        ' Insert and update only, so rows outside the list stay.
        Return Await BulkMergeAsync(llsRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ' Saves collection using bulk merge
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        ' Delete is enabled with no partition fields, so table rows missing from the list are
        ' removed, and an empty list empties the table.
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

    End Function

    ' Deletes collection using bulk delete
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbInvCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)

        ' Returns the count of rows the joined DELETE removed.
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Mirrors BulkMerge, but only the temp-table creation and the merge are awaited; the upload
    ''' and the drop in Finally run synchronously.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbInvCheckIn, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim tResults As Changes
        Dim tRecord As DbInvCheckIn

        ' create temp table
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        ' As in BulkMerge, Finally runs only once #Source has been created.
        Try
            ' upload records to temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            ' setup merge command
            Using cmdMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                ' Writes generated IDs and row versions back into the same array that was
                ' uploaded.
                tResults = Await ProcessMergeAsync(atRecords, cmdMerge, scConnection, stTransaction)

            End Using
        Finally
            ' Uses the synchronous DropSourceTempTable, so the drop blocks before the awaited task
            ' completes.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' reset records
        For Each tRecord In atRecords
            ' Reached only when no step threw, after which every passed record counts as saved.
            tRecord.m_blnIsNew = False
            tRecord.m_blnIsDirty = False
        Next

        Return tResults

    End Function


    ''' <summary>
    ''' Mirrors BulkDelete, with the temp-table creation and the DELETE awaited while the bulk copy
    ''' and the drop run synchronously.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbInvCheckIn, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)

        Dim tRecord As DbInvCheckIn
        Dim drRecord As DataRow
        Dim intAffected As Integer

        ' create temp table
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try
            ' upload records to temp table
            Using dtBulkDelete As DataTable = CreateBulkDeleteTable()

                ' add records to data table
                For Each tRecord In atRecords
                    ' One row per record carrying only its ID.
                    drRecord = dtBulkDelete.NewRow
                    tRecord.SetRowDelete(drRecord)
                    dtBulkDelete.Rows.Add(drRecord)
                Next

                ' bulkupload data table to server
                Using sbcSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    ' setup destination table from data table
                    sbcSource.DestinationTableName = "#Source"

                    ' map columns
                    For Each dcColumn As DataColumn In dtBulkDelete.Columns
                        ' Name mapping needs the DataTable column name to equal the #Source column
                        ' name.
                        sbcSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    ' upload data table
                    sbcSource.WriteToServer(dtBulkDelete)

                End Using
            End Using

            ' setup delete command
            Using cmdDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                ' The awaited result is the number of rows the join deleted.
                intAffected = Await cmdDelete.ExecuteNonQueryAsync

            End Using
        Finally
            ' Drops #Source whether or not the upload or the delete threw.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intAffected

    End Function


    ''' <summary>
    ''' Same output reading as ProcessMerge: column 3 holds the array index, and column 2 holds the
    ''' action text that is counted.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbInvCheckIn, ByVal scMerge As SqlCommand, _
        ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader = Await scMerge.ExecuteReaderAsync()
            Try
                While Await drReader.ReadAsync()

                    ' update identity columns
                    If Not drReader.IsDBNull(3) Then
                        ' The #Source identity starts at 0 and follows upload order, so this value
                        ' indexes the record that produced the row.
                        With atRecords(CType(drReader(3), Integer))
                            .MobileInvCheckInID = CType(drReader(0), Long)
                            .MobileInvCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End With
                    End If

                    Select Case CType(drReader(2), String).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary>
    ''' Creates source temp table for merging
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        ' Must match the synchronous table definition, because UploadMergeRecordsToTemp and
        ' CreateBulkMerge expect the same columns.
        Dim strSQL As String _
            = "CREATE TABLE [#Source] ([MobileInvCheckInID] BIGINT, [MobileInvCheckInAssetNo] VARCHAR(MAX), [MobileInvCheckInScannedDate] DATETIME, [MobileInvCheckInQty] DECIMAL(29,9), [MobileInvCheckInSite] VARCHAR(MAX), [MobileInvCheckInLocation] VARCHAR(MAX), [MobileInvCheckInGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            cmdCreate.CommandTimeout = SQLTIMEOUT
            Await cmdCreate.ExecuteNonQueryAsync()
        End Using

    End Function

    ''' <summary>
    ''' Creates source temp table for deleting
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        ' Holds only the IDs for the joined DELETE.
        Dim strSQL As String _
            = "CREATE TABLE [#Source] ([MobileInvCheckInID] BIGINT)"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            cmdCreate.CommandTimeout = SQLTIMEOUT
            Await cmdCreate.ExecuteNonQueryAsync()
        End Using

    End Function

    ''' <summary>
    ''' Drops source temp table for merging/deleting
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        ' Drops the session temp table; the bulk methods here drop it with the synchronous version
        ' instead.
        Const strSQL As String = "DROP TABLE [#Source]"

        Using cmdCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            cmdCreate.CommandTimeout = SQLTIMEOUT
            Await cmdCreate.ExecuteNonQueryAsync()
        End Using

    End Function

    ''' <summary>
    ''' Loads a DbInvCheckIn from a SqlCommand
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbInvCheckIn)

        ' Returns the first row as a record, or Nothing when the command returns no rows.
        Dim tRecord As DbInvCheckIn = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    tRecord = New DbInvCheckIn(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return tRecord

    End Function

    ''' <summary>
    ''' Loads a DbInvCheckIn's collection from a SqlCommand
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbInvCheckIn))

        ' Each row read asynchronously becomes a record, and an empty result gives an empty list.
        Dim tResults As New List(Of DbInvCheckIn)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                While Await drReader.ReadAsync
                    tResults.Add(New DbInvCheckIn(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return tResults

    End Function

#End Region


End Class
