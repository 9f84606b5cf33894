' Maps rows of the eaZone SQL Server table to DbZone objects and writes them back, one record at a
' time or in bulk, with an Async twin for most operations. Load builds a SELECT and fills objects
' from a SqlDataReader by column position. Save chooses INSERT or UPDATE from the m_blnIsNew and
' m_blnIsDirty flags, and Delete removes a row by ZoneID. Bulk Save, Sync and Delete copy records
' into a session temp table #Source with SqlBulkCopy, run one MERGE or joined DELETE against it,
' then drop the table in a Finally. Column order is shared by the reader constructor, the
' SetParams and SetRow methods, the DataTable schemas and the SQL text, so a column added in one
' place must be added in all of them, and every command runs on the caller's open connection and
' optional transaction.
Imports System.Data.SqlClient

Public Class DbZone
    Implements System.ComponentModel.INotifyPropertyChanged

#Region " CONSTANTS "

    ''' <summary>
    ''' Applied to each SqlCommand's CommandTimeout, which SqlClient reads as seconds; the
    ''' SqlBulkCopy uploads do not set a timeout of their own and keep that class's default.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

#End Region

#Region " VARIABLES "

    ''' <summary>
    ''' These fields mirror the eaZone columns; the reader constructor, SetRowMerge and
    ''' CreateBulkMergeTable all use this same order, positions 0 to 6.
    ''' </summary>
    Private m_lngZoneID As Long
    Private m_lngRegionID As Long
    Private m_strZoneName As String
    Private m_strZoneDescription As String
    Private m_strZoneNote As String
    Private m_blnZoneIsActive As Boolean
    Private m_gZoneGuid As Guid

    ''' <summary>
    ''' True only for objects made with the public New(), and set False after a successful Save or
    ''' bulk merge; it makes Save choose INSERT over UPDATE and makes the single-record Delete send
    ''' nothing.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every property setter except ZoneID, and only when the value really changes; cleared
    ''' after a save. Save sends nothing for a record that is neither new nor dirty.
    ''' </summary>
    Private m_blnIsDirty As Boolean

#End Region

#Region " PROPERTIES "

    ''' <summary>
    ''' Raised from each setter only after the field has been assigned, so a handler that reads the
    ''' property sees the new value.
    ''' </summary>
    Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' A change here raises PropertyChanged but does not mark the record dirty. Save and the merge
    ''' write the server-assigned ID back through this setter, which raises the event when the ID
    ''' actually differs.
    ''' </summary>
    Public Property ZoneID As Long
        Get
            Return m_lngZoneID
        End Get
        Set(ByVal Value As Long)
            ' Object.Equals boxes both Longs and compares their values, so assigning the same ID
            ' again raises no event.
            If Object.Equals(m_lngZoneID, Value) = False Then
                m_lngZoneID = Value
                RaisePropertyChanged("ZoneID")
            End If
        End Set
    End Property


    Public Property RegionID As Long
        Get
            Return m_lngRegionID
        End Get
        Set(ByVal Value As Long)
            If Object.Equals(m_lngRegionID, Value) = False Then
                m_lngRegionID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionID")
            End If
        End Set
    End Property


    Public Property ZoneName As String
        Get
            Return m_strZoneName
        End Get
        Set(ByVal Value As String)
            ' For strings Object.Equals compares content, so an equal but distinct string leaves
            ' the record clean, while Nothing and an empty string count as different values.
            If Object.Equals(m_strZoneName, Value) = False Then
                m_strZoneName = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneName")
            End If
        End Set
    End Property


    Public Property ZoneDescription As String
        Get
            Return m_strZoneDescription
        End Get
        Set(ByVal Value As String)
            If Object.Equals(m_strZoneDescription, Value) = False Then
                m_strZoneDescription = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneDescription")
            End If
        End Set
    End Property


    Public Property ZoneNote As String
        Get
            Return m_strZoneNote
        End Get
        Set(ByVal Value As String)
            If Object.Equals(m_strZoneNote, Value) = False Then
                m_strZoneNote = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneNote")
            End If
        End Set
    End Property


    Public Property ZoneIsActive As Boolean
        Get
            Return m_blnZoneIsActive
        End Get
        Set(ByVal Value As Boolean)
            If Object.Equals(m_blnZoneIsActive, Value) = False Then
                m_blnZoneIsActive = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneIsActive")
            End If
        End Set
    End Property


    Public Property ZoneGuid As Guid
        Get
            Return m_gZoneGuid
        End Get
        Set(ByVal Value As Guid)
            If Object.Equals(m_gZoneGuid, Value) = False Then
                m_gZoneGuid = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ZoneGuid")
            End If
        End Set
    End Property


#End Region

#Region " CONSTRUCTORS "

    ''' <summary>
    ''' A record built here is new: its first Save inserts it, and Delete sends nothing until it has
    ''' been saved. ZoneID stays 0 until the insert returns the server's value.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    'For use in Load only...
    Protected Sub New(ByVal drReader As SqlDataReader)
        ' Reads columns by position, so the reader must return ZoneID, RegionID, ZoneName,
        ' ZoneDescription, ZoneNote, ZoneIsActive and ZoneGuid in that order, as CreateSelect
        ' does. A NULL in any column makes its CType throw, since DBNull converts to none of these
        ' types. Both flags keep their default False, so a loaded record counts as saved and
        ' clean.
        m_lngZoneID = CType(drReader(0), Long)
        m_lngRegionID = CType(drReader(1), Long)
        m_strZoneName = CType(drReader(2), String)
        m_strZoneDescription = CType(drReader(3), String)
        m_strZoneNote = CType(drReader(4), String)
        m_blnZoneIsActive = CType(drReader(5), Boolean)
        m_gZoneGuid = CType(drReader(6), Guid)

    End Sub

#End Region

#Region " METHODS "

#Region " --- UTILITIES --- "

    'Raise a PropertyChanged event
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        ' Passes Me as the sender; with no handlers attached, RaiseEvent does nothing.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(strPropertyName))
    End Sub

#End Region

#Region " --- SINGLE RECORD ACTIONS --- "

    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        With scCommand
            .Parameters(0).Value = m_lngRegionID
            .Parameters(1).Value = m_strZoneName
            .Parameters(2).Value = m_strZoneDescription
            .Parameters(3).Value = m_strZoneNote
            .Parameters(4).Value = m_blnZoneIsActive
            .Parameters(5).Value = m_gZoneGuid

        End With
    End Sub

    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        With scCommand
            .Parameters(0).Value = m_lngZoneID
            .Parameters(1).Value = m_lngRegionID
            .Parameters(2).Value = m_strZoneName
            .Parameters(3).Value = m_strZoneDescription
            .Parameters(4).Value = m_strZoneNote
            .Parameters(5).Value = m_blnZoneIsActive
            .Parameters(6).Value = m_gZoneGuid

        End With
    End Sub

    ''' <summary>
    ''' Fits only the single-parameter command from CreateDelete.
    ''' </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        With scCommand
            .Parameters(0).Value = m_lngZoneID

        End With
    End Sub

#End Region

#Region " --- BULK RECORD ACTIONS --- "

    ''' <summary>
    ''' Writes all seven values by ordinal, ZoneID included, into a row from CreateBulkMergeTable;
    ''' in the MERGE that ZoneID decides whether the row updates an existing record or is inserted.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        With drRow
            .Item(0) = m_lngZoneID
            .Item(1) = m_lngRegionID
            .Item(2) = m_strZoneName
            .Item(3) = m_strZoneDescription
            .Item(4) = m_strZoneNote
            .Item(5) = m_blnZoneIsActive
            .Item(6) = m_gZoneGuid

        End With
    End Sub

    ''' <summary>
    ''' The bulk delete joins on the key alone, so only ZoneID is written; the row must come from
    ''' CreateBulkDeleteTable.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        With drRow
            .Item(0) = m_lngZoneID

        End With
    End Sub

#End Region

#End Region

#Region " SHARED "

#Region " CONSTRUCTORS "

    ''' <summary>
    ''' Named constants for the column positions that the reader constructor and CreateSelect's
    ''' column list use; the private constructor keeps the class from being instantiated.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const ZoneID As Integer = 0
        Public Const RegionID As Integer = 1
        Public Const ZoneName As Integer = 2
        Public Const ZoneDescription As Integer = 3
        Public Const ZoneNote As Integer = 4
        Public Const ZoneIsActive As Integer = 5
        Public Const ZoneGuid As Integer = 6

        Private Sub New()
        End Sub
    End Class

#End Region

#Region " METHODS "

#Region " --- SINGLE RECORD ACTIONS --- "

#Region " Load "

    ''' <summary>
    ''' Passes no WHERE and no ORDER BY, so every eaZone row comes back in whatever order the server
    ''' chooses; the command is disposed once the list is built.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbZone)
        Using scCommand As SqlCommand = DbZone.CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the ID; if several did, only the first one read would be
    ''' kept.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngZoneID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbZone
        Using scCommand As SqlCommand = DbZone.CreateSelect( _
            New String() {"[ZoneID] = @ZoneID"}, _
            New SqlParameter() {CreateParam("@ZoneID", Data.SqlDbType.BigInt, lngZoneID)}, _
            Nothing, _
            scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

#End Region

#Region " Save "

    ''' <summary>
    ''' A new record is inserted and takes its ID from the server; otherwise a dirty record is
    ''' updated; otherwise nothing is sent. For example, a loaded record whose ZoneName was set runs
    ''' the UPDATE, while a loaded record with no changes causes no command at all. Flags are
    ''' cleared only after the command succeeds, so if the call throws, the record keeps its state
    ''' and Save can be called again.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        If m_blnIsNew Then

            'Insert record...
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                ' ExecuteScalar below returns the first column of the first row of SELECT * FROM
                ' @Output, which is the single ZoneID that the INSERT produced.
                SetParamsInsert(scInsert)

                'Get new ID...
                ZoneID = CType(scInsert.ExecuteScalar, Long)

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            'Update record...
            Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scUpdate)

                ' The row count is discarded, so an ID that matches no row raises no error, and
                ' the flags are still cleared.
                scUpdate.ExecuteNonQuery()

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Sub


#End Region

#Region " Delete "

    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' A new record has no row to remove, so nothing is sent for it. Deleting does not change
        ' either flag.
        If Not m_blnIsNew Then

            'Delete record...
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scDelete)

                scDelete.ExecuteNonQuery()

            End Using

        End If

    End Sub


#End Region

#End Region

#Region " --- BULK RECORD ACTIONS --- "

    ''' <summary>
    ''' Only new or dirty records are sent, and the MERGE runs its insert and update branches
    ''' without the delete branch, so eaZone rows missing from the list are kept. When nothing needs
    ''' saving, the MERGE runs on an empty #Source and returns all-zero Changes. Clean records are
    ''' neither sent nor touched.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        'Find records that need to be saved...
        Dim llstRecords As New LinkedList(Of DbZone)
        For Each atRecord As DbZone In lstRecords
            If atRecord.m_blnIsNew OrElse atRecord.m_blnIsDirty Then
                llstRecords.AddLast(atRecord)
            End If
        Next

        'Save changed records in bulk...
        Return BulkMerge(llstRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Sends every record and enables the delete branch. With no partition fields, any eaZone row
    ''' whose ZoneID is absent from the list is deleted, so an empty list deletes every row in the
    ''' table.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        'Sync records in bulk...
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Deletes by ZoneID every record in the list, new or not. The result is the number of eaZone
    ''' rows removed, which is smaller than the list length when some IDs do not exist. The records'
    ''' flags are not changed.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer

        'Delete records in bulk...
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Steps run in a fixed order: create #Source, upload, merge, drop. The CREATE runs before the
    ''' Try, so if it fails no DROP is attempted. Once it succeeds, the Finally drops the table even
    ''' when the upload or the merge throws, which frees the name for the next bulk call on this
    ''' connection. The flags are cleared only after every step has succeeded, and for every record
    ''' passed in, including those the MERGE left unchanged.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords As DbZone(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim chChanges As Changes

        'Create the merge source temp table...
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Try

            'Upload the records to temp...
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create merge command...
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' chChanges is assigned only here; if an earlier step throws, the exception leaves
                ' the method after the Finally, before chChanges is used.
                chChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally

            'Always ensure that the temp table is destroyed...
            DropSourceTempTable(scConnection, stTransaction)

        End Try

        'Mark affected records as not new and clean...
        For Each atRecord As DbZone In atRecords
            atRecord.m_blnIsNew = False
            atRecord.m_blnIsDirty = False
        Next

        Return chChanges

    End Function

    ''' <summary>
    ''' Follows the same create, fill, copy, run and drop sequence as BulkMerge, using a one-column
    ''' #Source. The Return inside the Try still runs the Finally, so the table is dropped after the
    ''' DELETE's row count has been taken.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords As DbZone(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer

        Dim drRecord As DataRow

        'Create the delete source temp table...
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try

            'Create bulk insert data table...
            Using dtRecords As DataTable = CreateBulkDeleteTable()

                'Extract parameters from each record into appropriate row in bulk insert table...
                For Each atRecord As DbZone In atRecords
                    drRecord = dtRecords.NewRow
                    atRecord.SetRowDelete(drRecord)
                    dtRecords.Rows.Add(drRecord)
                Next

                'Bulk copy data to server temp table...
                Using scBulkCopy As New SqlBulkCopy(scConnection, Nothing, stTransaction)
                    With scBulkCopy
                        ' #Source is a local temp table that only this connection's session can
                        ' see, which is why the copy must use the same connection as the CREATE
                        ' TABLE.
                        .DestinationTableName = "#Source"
                        'Must explicitly map columns due to 'hidden' columns on deleting side (ie: Not in DataTable)...
                        For Each dtColumn As DataColumn In dtRecords.Columns
                            .ColumnMappings.Add(New SqlBulkCopyColumnMapping(dtColumn.ColumnName, dtColumn.ColumnName))
                        Next
                        .WriteToServer(dtRecords)
                    End With
                End Using

            End Using

            'Create delete command...
            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' Returns the number of rows deleted; duplicate IDs in the list join the same
                ' eaZone row, which is removed and counted once.
                Return scDelete.ExecuteNonQuery
            End Using

        Finally

            'Always ensure that the temp table is destroyed...
            DropSourceTempTable(scConnection, stTransaction)

        End Try

    End Function

    Private Shared Function ProcessMerge(ByVal atRecords As DbZone(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        'Execute the merge and obtain the action outputs and identity values...
        Using drReader As SqlDataReader = scMerge.ExecuteReader()
            ' A deleted row has no source row, so column 2 is NULL and the IsDBNull test skips the
            ' ID write-back; an updated row writes back the ID it already had, which raises no
            ' event.
            Try
                'Handle each output row...
                While drReader.Read

                    'Update the appropriate records in the batch with its new ID...
                    If Not drReader.IsDBNull(2) Then atRecords(CType(drReader.Item(2), Integer)).ZoneID = CType(drReader.Item(0), Long)

                    'Update summary information...
                    Select Case CType(drReader.Item(1), String).ToLowerInvariant
                        ' $action comes back as INSERT, UPDATE or DELETE; lowering it matches
                        ' these cases, and any other text is not counted.
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select

                End While
            Finally

                'Always close the reader...
                drReader.Close()

            End Try
        End Using

        'Return summary information...
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary>
    ''' Builds an in-memory table of every record's values in array order and bulk-copies it into
    ''' #Source, where the identity column numbers the rows 0, 1, 2 and onward. ProcessMerge relies
    ''' on that numbering matching the array positions. #Source must already exist with the schema
    ''' that CreateMergeSourceTempTable gives it.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbZone(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim drRecord As DataRow

        'Create bulk insert data table...
        Using dtRecords As DataTable = CreateBulkMergeTable()

            'Extract parameters from each record into appropriate row in bulk insert table...
            For Each atRecord As DbZone In atRecords
                drRecord = dtRecords.NewRow
                atRecord.SetRowMerge(drRecord)
                dtRecords.Rows.Add(drRecord)
            Next

            'Bulk copy data to server temp table...
            Using scBulkCopy As New SqlBulkCopy(scConnection, Nothing, stTransaction)
                With scBulkCopy
                    .DestinationTableName = "#Source"
                    'Must explicitly map columns due to 'hidden' columns on inserting side (ie: __RecordIndex__ has no corresponding column in the DataTable)...
                    For Each dtColumn As DataColumn In dtRecords.Columns
                        ' Mapping by name leaves __RecordIndex__ unmapped, so the server fills it
                        ' from IDENTITY(0, 1).
                        .ColumnMappings.Add(New SqlBulkCopyColumnMapping(dtColumn.ColumnName, dtColumn.ColumnName))
                    Next

                    .WriteToServer(dtRecords)
                End With

            End Using
        End Using

    End Sub

#Region " --- TEMP TABLE DDL ---"

    ''' <summary>
    ''' Must run before any upload, and can run again on the same connection only after
    ''' DropSourceTempTable. The VARCHAR(MAX) columns accept strings of any length the objects hold;
    ''' __RecordIndex__ is the only column not filled from a DbZone field.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] (" & _
        "[ZoneID] BIGINT, " & _
        "[RegionID] BIGINT, " & _
        "[ZoneName] VARCHAR(MAX), " & _
        "[ZoneDescription] VARCHAR(MAX), " & _
        "[ZoneNote] VARCHAR(MAX), " & _
        "[ZoneIsActive] BIT, " & _
        "[ZoneGuid] UNIQUEIDENTIFIER, " & _
         "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Holds only the keys that the joined DELETE needs.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] (" & _
        "[ZoneID] BIGINT)"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Both create methods use the same #Source name, so this one drop serves the merge and delete
    ''' paths alike.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using

    End Sub

#End Region

#End Region

#Region " --- DATATABLE SCHEMAS --- "

    ''' <summary>
    ''' Column order and types must match the ordinals used in SetRowMerge, and the column names
    ''' must match #Source; the DataTable's own name is not used by the bulk copy, whose destination
    ''' is #Source.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtRecords As DataTable

        dtRecords = New DataTable("eaZone")
        With dtRecords.Columns
            .Add("ZoneID", GetType(Long))
            .Add("RegionID", GetType(Long))
            .Add("ZoneName", GetType(String))
            .Add("ZoneDescription", GetType(String))
            .Add("ZoneNote", GetType(String))
            .Add("ZoneIsActive", GetType(Boolean))
            .Add("ZoneGuid", GetType(Guid))

        End With

        Return dtRecords
    End Function

    ''' <summary>
    ''' Its single column must match the name of the one column created by
    ''' CreateDeleteSourceTempTable.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtRecords As DataTable

        dtRecords = New DataTable("eaZone")
        With dtRecords.Columns
            .Add("ZoneID", GetType(Long))

        End With

        Return dtRecords
    End Function

#End Region

#Region " --- UTILITIES --- "

    ''' <summary>
    ''' The SQL type is set explicitly rather than inferred from objValue, for example BigInt for a
    ''' Long ID.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        Dim spParam As SqlParameter

        spParam = New SqlParameter(strName, sdtType)
        spParam.Value = objValue
        Return spParam
    End Function

    ''' <summary>
    ''' Reads at most one row and returns Nothing for an empty result. The reader is closed in the
    ''' Finally even if the constructor throws.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbZone
        Dim atRecord As DbZone = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    atRecord = New DbZone(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return atRecord
    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when the query yields no rows.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbZone)
        Dim atRecords As New List(Of DbZone)

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                While drReader.Read
                    atRecords.Add(New DbZone(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return atRecords
    End Function
#End Region

#Region " --- SQL --- "

    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "SELECT [ZoneID], [RegionID], [ZoneName], [ZoneDescription], [ZoneNote], [ZoneIsActive], [ZoneGuid]" & vbNewLine & _
        "FROM [eaZone]"

        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then
            strSQL += vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        End If

        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then
            strSQL += vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand
    End Function

    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "DECLARE @Output TABLE([ZoneID] BIGINT);" & vbNewLine & _
        "INSERT INTO [eaZone] ([RegionID], [ZoneName], [ZoneDescription], [ZoneNote], [ZoneIsActive], [ZoneGuid])" & vbNewLine & _
        "OUTPUT INSERTED.[ZoneID] INTO @Output" & vbNewLine & _
        "VALUES (@RegionID, @ZoneName, @ZoneDescription, @ZoneNote, @ZoneIsActive, @ZoneGuid);" & vbNewLine & _
        "SELECT * FROM @Output"

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        With scCommand.Parameters
            .Add("@RegionID", Data.SqlDbType.BigInt)
            ' VarChar is given no size, so SqlClient infers the size from each value it is sent.
            .Add("@ZoneName", Data.SqlDbType.VarChar)
            .Add("@ZoneDescription", Data.SqlDbType.VarChar)
            .Add("@ZoneNote", Data.SqlDbType.VarChar)
            .Add("@ZoneIsActive", Data.SqlDbType.Bit)
            .Add("@ZoneGuid", Data.SqlDbType.UniqueIdentifier)
        End With

        Return scCommand

    End Function

    ''' <summary>
    ''' Sets all six non-key columns whatever changed, matching the row by ZoneID alone.
    ''' </summary>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "UPDATE [eaZone]" & vbNewLine & _
        "SET [RegionID] = @RegionID, [ZoneName] = @ZoneName, [ZoneDescription] = @ZoneDescription, [ZoneNote] = @ZoneNote, [ZoneIsActive] = @ZoneIsActive, [ZoneGuid] = @ZoneGuid" & vbNewLine & _
        "WHERE ([ZoneID] = @ZoneID)"


        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        With scCommand.Parameters
            .Add("@ZoneID", Data.SqlDbType.BigInt)
            .Add("@RegionID", Data.SqlDbType.BigInt)
            .Add("@ZoneName", Data.SqlDbType.VarChar)
            .Add("@ZoneDescription", Data.SqlDbType.VarChar)
            .Add("@ZoneNote", Data.SqlDbType.VarChar)
            .Add("@ZoneIsActive", Data.SqlDbType.Bit)
            .Add("@ZoneGuid", Data.SqlDbType.UniqueIdentifier)
        End With

        Return scCommand

    End Function

    ''' <summary>
    ''' Deletes by key only; its one parameter is filled by SetParamsDelete.
    ''' </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "DELETE FROM [eaZone]" & vbNewLine & _
        "WHERE [ZoneID] = @ZoneID"

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@ZoneID", Data.SqlDbType.BigInt)

        Return scCommand

    End Function

    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "DECLARE @Output TABLE([ZoneID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & _
        "MERGE INTO [eaZone] AS d" & vbNewLine & _
        "USING [#Source] AS s" & vbNewLine & _
        "ON (d.[ZoneID] = s.[ZoneID])" & vbNewLine
        ' Optional extra match fields: {"RegionID"} adds AND (d.[RegionID] = s.[RegionID]) to the
        ' ON clause. Every caller in this file passes Nothing.
        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            strSQL += "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbNewLine
        End If
        If blnInsert Then
            ' A source row whose ZoneID matches no eaZone row is inserted without its ZoneID, so
            ' the server assigns the key; a new record with ZoneID 0 lands here when no row has ID
            ' 0.
            strSQL += "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSQL += "    THEN INSERT ([RegionID], [ZoneName], [ZoneDescription], [ZoneNote], [ZoneIsActive], [ZoneGuid])" & vbNewLine
            strSQL += "    VALUES (s.[RegionID], s.[ZoneName], s.[ZoneDescription], s.[ZoneNote], s.[ZoneIsActive], s.[ZoneGuid])" & vbNewLine
        End If
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, deletion is limited to target rows whose field equals a
                ' parameter of the same name, for example d.[RegionID] = @RegionID; without them,
                ' every eaZone row missing from #Source is deleted.
                strSQL += "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbNewLine
            Else
                strSQL += "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSQL += "    THEN DELETE" & vbNewLine
        End If
        If blnUpdate Then
            ' Updates only rows in which some column differs, treating NULL as equal to NULL, so
            ' an unchanged record produces no output row and is not counted as updated. COLLATE
            ' DATABASE_DEFAULT puts both sides of each string comparison on one collation, since
            ' #Source lives in tempdb and can have a different default.
            strSQL += "WHEN MATCHED AND ((NOT ((d.[RegionID] IS NOT NULL AND s.[RegionID] IS NOT NULL AND d.[RegionID] = s.[RegionID]) OR (d.[RegionID] IS NULL AND s.[RegionID] IS NULL))) OR (NOT ((d.[ZoneName] IS NOT NULL AND s.[ZoneName] IS NOT NULL AND d.[ZoneName] COLLATE DATABASE_DEFAULT = s.[ZoneName] COLLATE DATABASE_DEFAULT) OR (d.[ZoneName] IS NULL AND s.[ZoneName] IS NULL))) OR (NOT ((d.[ZoneDescription] IS NOT NULL AND s.[ZoneDescription] IS NOT NULL AND d.[ZoneDescription] COLLATE DATABASE_DEFAULT = s.[ZoneDescription] COLLATE DATABASE_DEFAULT) OR (d.[ZoneDescription] IS NULL AND s.[ZoneDescription] IS NULL))) OR (NOT ((d.[ZoneNote] IS NOT NULL AND s.[ZoneNote] IS NOT NULL AND d.[ZoneNote] COLLATE DATABASE_DEFAULT = s.[ZoneNote] COLLATE DATABASE_DEFAULT) OR (d.[ZoneNote] IS NULL AND s.[ZoneNote] IS NULL))) OR (NOT ((d.[ZoneIsActive] IS NOT NULL AND s.[ZoneIsActive] IS NOT NULL AND d.[ZoneIsActive] = s.[ZoneIsActive]) OR (d.[ZoneIsActive] IS NULL AND s.[ZoneIsActive] IS NULL))) OR (NOT ((d.[ZoneGuid] IS NOT NULL AND s.[ZoneGuid] IS NOT NULL AND d.[ZoneGuid] = s.[ZoneGuid]) OR (d.[ZoneGuid] IS NULL AND s.[ZoneGuid] IS NULL))))" & vbNewLine
            strSQL += "    THEN UPDATE SET d.[RegionID] = s.[RegionID], d.[ZoneName] = s.[ZoneName], d.[ZoneDescription] = s.[ZoneDescription], d.[ZoneNote] = s.[ZoneNote], d.[ZoneIsActive] = s.[ZoneIsActive], d.[ZoneGuid] = s.[ZoneGuid]" & vbNewLine
        End If
        ' For deletes, INSERTED.[ZoneID] is NULL and s.[__RecordIndex__] is NULL, because no
        ' source row matched.
        strSQL += "OUTPUT INSERTED.[ZoneID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        strSQL += "SELECT * FROM @Output"

        Return New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

    End Function

    ''' <summary>
    ''' Joins on the key, so IDs in #Source with no eaZone row are ignored.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL = "DELETE d" & vbNewLine & _
        "FROM [eaZone] d" & vbNewLine & _
        "INNER JOIN [#Source] s ON d.[ZoneID] = s.[ZoneID]"

        Return New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

    End Function

#End Region

#Region " --- TYPE STRUCTURE --- "

    ''' <summary>
    ''' Counts from one MERGE, where Total is the sum: 2 inserts, 3 updates and 1 delete give a
    ''' Total of 6. Updated leaves out records whose values already matched the table.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)

            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted

        End Sub

    End Structure

#End Region

#End Region

#Region " ASYNC MODULE "

#Region " SINGLE RECORD ACTIONS "

#Region " Load "

    ''' <summary>
    ''' Same query as LoadAll, with the reader opened and read asynchronously; the command is
    ''' disposed after the awaited list is complete.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbZone))
        Using scCommand As SqlCommand = DbZone.CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the ID, as LoadByID does.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngZoneID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbZone)
        Using scCommand As SqlCommand = DbZone.CreateSelect(
            New String() {"[ZoneID] = @ZoneID"},
            New SqlParameter() {CreateParam("@ZoneID", Data.SqlDbType.BigInt, lngZoneID)},
            Nothing,
            scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

#End Region

#Region " Save "

    ''' <summary>
    ''' Follows Save's decision: INSERT when new, UPDATE when dirty, nothing otherwise. The flags
    ''' are cleared only after the awaited command completes.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If m_blnIsNew Then

            'Insert record...
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                ' ExecuteScalarAsync yields the single ZoneID selected from @Output, cast to Long
                ' as in Save.
                SetParamsInsert(scInsert)

                'Get new ID...
                ZoneID = CType(Await scInsert.ExecuteScalarAsync, Long)

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            'Update record...
            Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scUpdate)

                Await scUpdate.ExecuteNonQueryAsync

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Sends nothing for a new record and leaves both flags as they were, as Delete does.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If Not m_blnIsNew Then

            'Delete record...
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scDelete)

                Await scDelete.ExecuteNonQueryAsync

            End Using

        End If

    End Function

#End Region

#End Region

#Region " BULK RECORD ACTIONS "

    ''' <summary>
    ''' Applies the same new-or-dirty filter as the synchronous Save, then runs the merge without
    ''' the delete branch.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        'Find records that need to be saved...
        Dim llstRecords As New LinkedList(Of DbZone)
        For Each atRecord As DbZone In lstRecords
            If atRecord.m_blnIsNew OrElse atRecord.m_blnIsDirty Then
                llstRecords.AddLast(atRecord)
            End If
        Next

        'Save changed records in bulk...
        Return Await BulkMergeAsync(llstRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Enables the delete branch like Sync, so an empty list removes every eaZone row.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        'Sync records in bulk...
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Returns the number of eaZone rows removed, which can be smaller than the list length.
    ''' </summary>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbZone), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)

        'Delete records in bulk...
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Keeps BulkMerge's order and Finally. Only the temp table creation and the merge reader are
    ''' awaited; the upload and the drop run synchronously inside this task.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbZone(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim chChanges As Changes

        'Create the merge source temp table...
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Try

            'Upload the records to temp...
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create merge command...
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                chChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally

            'Always ensure that the temp table is destroyed...
            DropSourceTempTable(scConnection, stTransaction)

        End Try

        'Mark affected records as not new and clean...
        For Each atRecord As DbZone In atRecords
            atRecord.m_blnIsNew = False
            atRecord.m_blnIsDirty = False
        Next

        Return chChanges

    End Function

    ''' <summary>
    ''' Mirrors BulkDelete. Only the create and the DELETE are awaited, while the bulk copy and the
    ''' drop in the Finally run synchronously.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbZone(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)

        Dim drRecord As DataRow

        'Create the delete source temp table...
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try

            'Create bulk insert data table...
            Using dtRecords As DataTable = CreateBulkDeleteTable()

                'Extract parameters from each record into appropriate row in bulk insert table...
                For Each atRecord As DbZone In atRecords
                    drRecord = dtRecords.NewRow
                    atRecord.SetRowDelete(drRecord)
                    dtRecords.Rows.Add(drRecord)
                Next

                'Bulk copy data to server temp table...
                Using scBulkCopy As New SqlBulkCopy(scConnection, Nothing, stTransaction)
                    With scBulkCopy
                        .DestinationTableName = "#Source"
                        'Must explicitly map columns due to 'hidden' columns on deleting side (ie: Not in DataTable)...
                        For Each dtColumn As DataColumn In dtRecords.Columns
                            .ColumnMappings.Add(New SqlBulkCopyColumnMapping(dtColumn.ColumnName, dtColumn.ColumnName))
                        Next
                        .WriteToServer(dtRecords)
                    End With
                End Using

            End Using

            'Create delete command...
            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return Await scDelete.ExecuteNonQueryAsync
            End Using

        Finally

            'Always ensure that the temp table is destroyed...
            DropSourceTempTable(scConnection, stTransaction)

        End Try

    End Function

    ''' <summary>
    ''' Handles output rows exactly as ProcessMerge does, with the reader opened and advanced
    ''' asynchronously; the index in column 2 still maps each row to its position in atRecords.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbZone(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        'Execute the merge and obtain the action outputs and identity values...
        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                'Handle each output row...
                While Await drReader.ReadAsync

                    'Update the appropriate records in the batch with its new ID...
                    If Not drReader.IsDBNull(2) Then atRecords(CType(drReader.Item(2), Integer)).ZoneID = CType(drReader.Item(0), Long)

                    'Update summary information...
                    Select Case CType(drReader.Item(1), String).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select

                End While
            Finally

                'Always close the reader...
                drReader.Close()

            End Try
        End Using

        'Return summary information...
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

#Region " --- TEMP TABLE DDL ---"

    ''' <summary>
    ''' Its DDL must stay identical to CreateMergeSourceTempTable so that UploadMergeRecordsToTemp
    ''' fills the same shape on either path.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] (" &
        "[ZoneID] BIGINT, " &
        "[RegionID] BIGINT, " &
        "[ZoneName] VARCHAR(MAX), " &
        "[ZoneDescription] VARCHAR(MAX), " &
        "[ZoneNote] VARCHAR(MAX), " &
        "[ZoneIsActive] BIT, " &
        "[ZoneGuid] UNIQUEIDENTIFIER, " &
         "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using

    End Function

    ''' <summary>
    ''' Same one-column schema as CreateDeleteSourceTempTable, run with an awaited command.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] (" &
        "[ZoneID] BIGINT)"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using

    End Function

    ''' <summary>
    ''' Asynchronous form of DropSourceTempTable, dropping the same #Source name.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using

    End Function

#End Region

#Region " --- UTILITIES --- "

    ''' <summary>
    ''' Reads at most one row and returns Nothing when the query yields none.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbZone)
        Dim atRecord As DbZone = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    atRecord = New DbZone(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return atRecord
    End Function

    ''' <summary>
    ''' Returns an empty list when no rows are read.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbZone))
        Dim atRecords As New List(Of DbZone)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                While Await drReader.ReadAsync
                    atRecords.Add(New DbZone(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return atRecords
    End Function
#End Region

#End Region

#End Region

#End Region

End Class
