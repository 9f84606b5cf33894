' Maps one row of the eaConsume SQL Server table to an object and moves those rows to and from the
' database; its property setters raise change notifications and mark the object dirty. Single
' records load through CreateSelect and a reader-based constructor. They save through
' parameterized INSERT or UPDATE statements that return the server-assigned key and row version.
' Lists save, sync or delete in bulk: records are copied into a session temp table named #Source
' with SqlBulkCopy, a MERGE or joined DELETE runs against it, and a Finally block drops the temp
' table. The flags m_blnIsNew and m_blnIsDirty decide which statement, if any, a save issues, and
' each synchronous entry point has an Async counterpart that follows the same steps.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbConsume
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' SqlCommand.CommandTimeout is counted in seconds, so every command built here may run for up
    ''' to 30000 seconds before it is cancelled.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Server-assigned identity key; zero until an insert or load sets it, and new records send it
    ''' as 0 in bulk merges.
    ''' </summary>
    Private m_lngConsumeID As Long
    Private m_lngJobID As Long
    Private m_lngAssetID As Long
    Private m_lngQuantity As Long
    ''' <summary>
    ''' Nullable fields below map to nullable columns; Nothing is written as DBNull and DBNull is
    ''' read back as Nothing.
    ''' </summary>
    Private m_blnAssetIsConsumable As Boolean?
    Private m_gConsumeGuid As Guid
    ''' <summary>
    ''' Server row version as converted by GetRowVersion; Nothing until the record has been loaded
    ''' or saved.
    ''' </summary>
    Private m_lngConsumeRowVersion As ULong?
    Private m_dConsumedDate As Date
    Private m_strLocationName As String
    Private m_lngLocationID As Long?
    Private m_lngContactID As Long?
    ''' <summary>
    ''' True only for objects built with the public constructor; it makes Save insert instead of
    ''' update and is cleared after a successful save or bulk merge.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every data setter except ConsumeID's; for an existing record, Save issues an UPDATE
    ''' only while this is True.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    Public Property ConsumeID As Long
        Get
            Return m_lngConsumeID
        End Get
        Set(value As Long)
            ' Object.Equals boxes both values, so assigning the current value raises no event.
            ' Unlike the other setters this one leaves the dirty flag alone, so storing the key
            ' returned by an insert does not queue another update.
            If Not Object.Equals(m_lngConsumeID, Value) Then
                m_lngConsumeID = Value
                RaisePropertyChanged("ConsumeID")
            End If
        End Set
    End Property

    Public Property JobID As Long
        Get
            Return m_lngJobID
        End Get
        Set(value As Long)
            If Not Object.Equals(m_lngJobID, Value) Then
                m_lngJobID = Value
                ' Any real change marks the record for the next Save or bulk Save.
                m_blnIsDirty = True
                RaisePropertyChanged("JobID")
            End If
        End Set
    End Property

    Public Property AssetID As Long
        Get
            Return m_lngAssetID
        End Get
        Set(value As Long)
            If Not Object.Equals(m_lngAssetID, Value) Then
                m_lngAssetID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("AssetID")
            End If
        End Set
    End Property

    Public Property Quantity As Long
        Get
            Return m_lngQuantity
        End Get
        Set(value As Long)
            If Not Object.Equals(m_lngQuantity, Value) Then
                m_lngQuantity = Value
                m_blnIsDirty = True
                RaisePropertyChanged("Quantity")
            End If
        End Set
    End Property

    Public Property AssetIsConsumable As Boolean?
        Get
            Return m_blnAssetIsConsumable
        End Get
        Set(value As Boolean?)
            ' Object.Equals treats two Nothing values as equal, so clearing an already empty value
            ' raises no event and leaves the flag unchanged.
            If Not Object.Equals(m_blnAssetIsConsumable, Value) Then
                m_blnAssetIsConsumable = Value
                m_blnIsDirty = True
                RaisePropertyChanged("AssetIsConsumable")
            End If
        End Set
    End Property

    Public Property ConsumeGuid As Guid
        Get
            Return m_gConsumeGuid
        End Get
        Set(value As Guid)
            If Not Object.Equals(m_gConsumeGuid, Value) Then
                m_gConsumeGuid = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ConsumeGuid")
            End If
        End Set
    End Property

    Public Property ConsumeRowVersion As ULong?
        Get
            Return m_lngConsumeRowVersion
        End Get
        Private Set(value As ULong?)
            ' The setter is private, so only the save and merge paths assign it, from values the
            ' server returns; the loader writes the field directly. Because it runs through this
            ' setter it sets the dirty flag, which those paths then clear.
            If Not Object.Equals(m_lngConsumeRowVersion, Value) Then
                m_lngConsumeRowVersion = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ConsumeRowVersion")
            End If
        End Set
    End Property

    Public Property ConsumedDate As Date
        Get
            Return m_dConsumedDate
        End Get
        Set(value As Date)
            If Not Object.Equals(m_dConsumedDate, Value) Then
                m_dConsumedDate = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ConsumedDate")
            End If
        End Set
    End Property

    Public Property LocationName As String
        Get
            Return m_strLocationName
        End Get
        Set(value As String)
            ' String equality here is ordinal and case-sensitive, so changing "a" to "A" counts as
            ' a change and marks the record dirty.
            If Not Object.Equals(m_strLocationName, Value) Then
                m_strLocationName = Value
                m_blnIsDirty = True
                RaisePropertyChanged("LocationName")
            End If
        End Set
    End Property

    Public Property LocationID As Long?
        Get
            Return m_lngLocationID
        End Get
        Set(value As Long?)
            If Not Object.Equals(m_lngLocationID, Value) Then
                m_lngLocationID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("LocationID")
            End If
        End Set
    End Property

    Public Property ContactID As Long?
        Get
            Return m_lngContactID
        End Get
        Set(value As Long?)
            If Not Object.Equals(m_lngContactID, Value) Then
                m_lngContactID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The only constructor that marks a record as new, so its first Save inserts it and ConsumeID
    ''' stays 0 until then.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Reads columns by position, so it depends on the column order in CreateSelect, ConsumeID at 0
    ''' through ContactID at 10 as listed in Ordinals. Records built here keep m_blnIsNew False, so
    ''' Save updates rather than inserts them.
    ''' </summary>
    Protected Sub New(drReader As SqlDataReader)
        m_lngConsumeID = drReader(0)
        m_lngJobID = drReader(1)
        m_lngAssetID = drReader(2)
        m_lngQuantity = drReader(3)
        ' Nullable columns are tested with IsDBNull first, because DBNull cannot be converted to
        ' Boolean or Long.
        m_blnAssetIsConsumable = If(drReader.IsDBNull(4), CType(Nothing, Boolean?), CBool(drReader(4)))
        m_gConsumeGuid = If(drReader(5), Nothing)
        ' The row version arrives as an 8-byte array and is turned into a number by GetRowVersion.
        m_lngConsumeRowVersion = If(drReader.IsDBNull(6), CType(Nothing, ULong?), GetRowVersion(CType(drReader(6), Byte())))
        m_dConsumedDate = drReader(7)
        m_strLocationName = If(drReader.IsDBNull(8), Nothing, drReader(8))
        m_lngLocationID = If(drReader.IsDBNull(9), CType(Nothing, Long?), CLng(drReader(9)))
        m_lngContactID = If(drReader.IsDBNull(10), CType(Nothing, Long?), CLng(drReader(10)))
    End Sub

    ''' <summary>
    ''' Callers pass each property's name as a string literal, so renaming a property means updating
    ''' that string too or listeners will watch the wrong name.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Fills parameters by index in the order CreateInsert adds them; ConsumeID is absent because
    ''' the server generates it. If(x, DBNull.Value) sends DBNull when a nullable field is Nothing.
    ''' </summary>
    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngJobID
        scCommand.Parameters(1).Value = m_lngAssetID
        scCommand.Parameters(2).Value = m_lngQuantity
        scCommand.Parameters(3).Value = If(m_blnAssetIsConsumable, DBNull.Value)
        scCommand.Parameters(4).Value = m_gConsumeGuid
        scCommand.Parameters(5).Value = m_dConsumedDate
        scCommand.Parameters(6).Value = If(m_strLocationName, DBNull.Value)
        scCommand.Parameters(7).Value = If(m_lngLocationID, DBNull.Value)
        scCommand.Parameters(8).Value = If(m_lngContactID, DBNull.Value)
    End Sub

    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngConsumeID
        scCommand.Parameters(1).Value = m_lngJobID
        scCommand.Parameters(2).Value = m_lngAssetID
        scCommand.Parameters(3).Value = m_lngQuantity
        scCommand.Parameters(4).Value = If(m_blnAssetIsConsumable, DBNull.Value)
        scCommand.Parameters(5).Value = m_gConsumeGuid
        scCommand.Parameters(6).Value = m_dConsumedDate
        scCommand.Parameters(7).Value = If(m_strLocationName, DBNull.Value)
        scCommand.Parameters(8).Value = If(m_lngLocationID, DBNull.Value)
        scCommand.Parameters(9).Value = If(m_lngContactID, DBNull.Value)
    End Sub

    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngConsumeID
    End Sub

    ''' <summary>
    ''' Writes the ten columns in the order CreateBulkMergeTable defines them; the row version is
    ''' left out because the server assigns it.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        drRow(0) = m_lngConsumeID
        drRow(1) = m_lngJobID
        drRow(2) = m_lngAssetID
        drRow(3) = m_lngQuantity
        drRow(4) = If(m_blnAssetIsConsumable, DBNull.Value)
        drRow(5) = m_gConsumeGuid
        drRow(6) = m_dConsumedDate
        drRow(7) = If(m_strLocationName, DBNull.Value)
        drRow(8) = If(m_lngLocationID, DBNull.Value)
        drRow(9) = If(m_lngContactID, DBNull.Value)
    End Sub

    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(0) = m_lngConsumeID
    End Sub

    ''' <summary>
    ''' SQL Server returns rowversion as 8 bytes, most significant first, while BitConverter reads
    ''' in the machine's byte order, little-endian on common platforms; reversing first yields the
    ''' numeric value. Example: 00 00 00 00 00 00 01 02 reverses to 02 01 00 00 00 00 00 00, read as
    ''' 258. The array passed in is reversed in place.
    ''' </summary>
    Private Shared Function GetRowVersion(abytInput() As Byte) As ULong
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

    ''' <summary>
    ''' No filter or sort is given, so rows come back in whatever order the server returns them.
    ''' </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbConsume)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has that key.
    ''' </summary>
    Public Shared Function LoadByID(lngConsumeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbConsume
        Using scCommand As SqlCommand = CreateSelect({"[ConsumeID] = @ConsumeID"}, {CreateParam("@ConsumeID", SqlDbType.BigInt, lngConsumeID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' New records are inserted and receive their key and row version; existing records are updated
    ''' only when dirty; a clean existing record causes no database call.
    ''' </summary>
    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' The insert batch ends with SELECT * FROM @Output, so the reader's first row
                ' holds the new ConsumeID and row version.
                Using drReader As SqlDataReader = scCommand.ExecuteReader()
                    Try
                        If drReader.Read() Then
                            ' Assigned through the properties so bound listeners see the new key
                            ' and version.
                            ConsumeID = drReader(0)
                            ConsumeRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                ' Flags are cleared only after the reader closes; an exception before this point
                ' leaves the record still marked new.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalar takes the first column of the first row, which is the row version
                ' captured by the UPDATE's OUTPUT clause.
                ConsumeRowVersion = GetRowVersion(scCommand.ExecuteScalar())
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' A record that was never saved has no row, so nothing is sent for it.
    ''' </summary>
    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only new or dirty records are sent, and the merge inserts and updates but never deletes. An
    ''' empty list still creates and drops the temp table and returns all-zero counts.
    ''' </summary>
    Public Shared Function Save(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Dim mRecord As DbConsume
        Dim lstModified As New LinkedList(Of DbConsume)

        For Each mRecord In lstRecords
            If mRecord.m_blnIsNew OrElse mRecord.m_blnIsDirty Then
                lstModified.AddLast(mRecord)
            End If
        Next

        ' The three flags after the array are insert, update and delete, here True, True, False.
        Return BulkMerge(lstModified.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Sends every record with deletion enabled; with no partition fields the MERGE deletes every
    ''' table row whose ConsumeID is not in the list, so passing a partial list removes the rest of
    ''' the table.
    ''' </summary>
    Public Shared Function Sync(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the number of rows the joined DELETE removed; IDs not found in the table add nothing
    ''' to it.
    ''' </summary>
    Public Shared Function Delete(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Order matters: the temp table must exist before the upload, and the merge reads it. The
    ''' Finally drops #Source even when the upload or merge fails, so a later call on the same
    ''' connection can create it again; temp tables live for the session, and a second CREATE with
    ''' the same name would fail.
    ''' </summary>
    Private Shared Function BulkMerge(atRecords() As DbConsume, blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        Dim mRecord As DbConsume

        ' Created outside the Try, so if creation fails no drop is attempted.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Dim mReturnChanges As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                mReturnChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Runs only after the merge succeeded, and marks every record passed in as saved,
        ' including unchanged ones the MERGE skipped.
        For Each mRecord In atRecords
            mRecord.m_blnIsNew = False
            mRecord.m_blnIsDirty = False
        Next
        Return mReturnChanges
    End Function

    ''' <summary>
    ''' Follows the same temp-table pattern as BulkMerge, but #Source holds only ConsumeID.
    ''' </summary>
    Private Shared Function BulkDelete(atRecords() As DbConsume, scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        Dim drRow As DataRow
        Dim mRecord As DbConsume

        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Using tbSource As DataTable = CreateBulkDeleteTable()
                For Each mRecord In atRecords
                    drRow = tbSource.NewRow()
                    mRecord.SetRowDelete(drRow)
                    tbSource.Rows.Add(drRow)
                Next

                ' Columns are mapped by name, and the table has the single ConsumeID column.
                Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBulkCopy.DestinationTableName = "#Source"
                    For Each colColumn As DataColumn In tbSource.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(colColumn.ColumnName, colColumn.ColumnName))
                    Next
                    scBulkCopy.WriteToServer(tbSource)
                End Using
            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return scDelete.ExecuteNonQuery()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Each output row carries the key, the row version, the MERGE action and the source record
    ''' index. The code relies on __RecordIndex__ counting from 0 in upload order, which is the
    ''' array order, so the index points back into atRecords.
    ''' </summary>
    Private Shared Function ProcessMerge(atRecords() As DbConsume, scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using SDRReader As SqlDataReader = scMerge.ExecuteReader()
            Try
                Do While SDRReader.Read()
                    ' Deleted target rows have no source row, so their index is NULL and no record
                    ' is touched; they are still counted below.
                    If Not SDRReader.IsDBNull(3) Then
                        ' The 0-based upload position is used directly as the array index.
                        With atRecords(SDRReader(3))
                            .ConsumeID = SDRReader(0)
                            .ConsumeRowVersion = GetRowVersion(SDRReader(1))
                        End With
                    End If

                    ' $action yields INSERT, UPDATE or DELETE; lowering the text keeps the match
                    ' independent of case. Example: two new records and one changed record give
                    ' Changes(2, 1, 0), Total 3.
                    Select Case CType(SDRReader(2), String).ToLowerInvariant()
                        Case "insert"
                            intInserted = intInserted + 1
                        Case "update"
                            intUpdated = intUpdated + 1
                        Case "delete"
                            intDeleted = intDeleted + 1
                    End Select
                Loop
            Finally
                SDRReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Rows are added in array order, which is the order ProcessMerge assumes when it maps
    ''' __RecordIndex__ back to records.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords() As DbConsume, scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim drRow As DataRow
        Dim mRecord As DbConsume

        Using tbSource As DataTable = CreateBulkMergeTable()
            For Each mRecord In atRecords
                drRow = tbSource.NewRow()
                mRecord.SetRowMerge(drRow)
                tbSource.Rows.Add(drRow)
            Next

            Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                scBulkCopy.DestinationTableName = "#Source"
                ' Mapping by name leaves __RecordIndex__ unmapped, so the server fills it from its
                ' IDENTITY(0, 1).
                For Each colColumn As DataColumn In tbSource.Columns
                    scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(colColumn.ColumnName, colColumn.ColumnName))
                Next
                scBulkCopy.WriteToServer(tbSource)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Column types match CreateBulkMergeTable, plus __RecordIndex__, which starts at 0 and steps
    ''' by 1. There is no row version column because the MERGE never writes one.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strQuery As String

        strQuery = "CREATE TABLE [#Source] ([ConsumeID] BIGINT, [JobID] BIGINT, [AssetID] BIGINT, [Quantity] BIGINT, [AssetIsConsumable] BIT, [ConsumeGuid] UNIQUEIDENTIFIER, [ConsumedDate] DATETIME, [LocationName] NVARCHAR(MAX), [LocationID] BIGINT, [ContactID] BIGINT, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Holds only the keys that BulkDelete joins against.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strQuery As String

        strQuery = "CREATE TABLE [#Source] ([ConsumeID] BIGINT)"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Called from the Finally blocks of the bulk paths; both temp tables share the name #Source,
    ''' so only one bulk operation can use a connection at a time.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strQuery As String

        strQuery = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must match #Source, since SqlBulkCopy maps them by name; their order must match
    ''' SetRowMerge, which writes by position. DataTable columns accept DBNull by default, so
    ''' nullable fields can be stored.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim tbTable As New DataTable("eaConsume")
        With tbTable.Columns
            .Add("ConsumeID", GetType(Long))
            .Add("JobID", GetType(Long))
            .Add("AssetID", GetType(Long))
            .Add("Quantity", GetType(Long))
            .Add("AssetIsConsumable", GetType(Boolean))
            .Add("ConsumeGuid", GetType(Guid))
            .Add("ConsumedDate", GetType(Date))
            .Add("LocationName", GetType(String))
            .Add("LocationID", GetType(Long))
            .Add("ContactID", GetType(Long))
        End With
        Return tbTable
    End Function

    ''' <summary>
    ''' Single-column table used by BulkDelete; its name must match #Source's ConsumeID column.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim tbTable As New DataTable("eaConsume")
        With tbTable.Columns
            .Add("ConsumeID", GetType(Long))
        End With
        Return tbTable
    End Function

    ''' <summary>
    ''' Reads at most one row and returns Nothing for an empty result.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbConsume
        Dim mRecord As DbConsume = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                If drReader.Read() Then
                    mRecord = New DbConsume(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return mRecord
    End Function

    ''' <summary>
    ''' Builds one record per row; an empty result gives an empty list, never Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbConsume)
        Dim lstRecords As New List(Of DbConsume)

        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                Do While drReader.Read()
                    lstRecords.Add(New DbConsume(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

    ''' <summary>
    ''' Used by callers that pass typed values to CreateSelect.
    ''' </summary>
    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {
            .Value = objValue
        }
    End Function

    ''' <summary>
    ''' Each WHERE fragment is wrapped in parentheses and joined with AND, so {"[A] = 1", "[B] = 2"}
    ''' becomes WHERE ([A] = 1) AND ([B] = 2) on separate lines. Fragments and sort terms go in as
    ''' SQL text; only aspParams carry values. The caller owns and disposes the returned command.
    ''' </summary>
    Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(), astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        ' This column order fixes the positions read by the reader constructor and listed in
        ' Ordinals.
        strQuery = "SELECT [ConsumeID], [JobID], [AssetID], [Quantity], [AssetIsConsumable], [ConsumeGuid], [ConsumeRowVersion], [ConsumedDate], [LocationName], [LocationID], [ContactID]" & vbCrLf &
                   "FROM [eaConsume]"

        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            strQuery &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            strQuery &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand
    End Function

    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        ' The OUTPUT goes INTO a table variable and is then selected, because SQL Server rejects a
        ' plain OUTPUT clause on a table with enabled triggers; this form works either way.
        strQuery = "DECLARE @Output TABLE([ConsumeID] BIGINT, [ConsumeRowVersion] VARBINARY(8));" & vbCrLf &
                   "INSERT INTO [eaConsume] ([JobID], [AssetID], [Quantity], [AssetIsConsumable], [ConsumeGuid], [ConsumedDate], [LocationName], [LocationID], [ContactID])" & vbCrLf &
                   "OUTPUT INSERTED.[ConsumeID], INSERTED.[ConsumeRowVersion] INTO @Output" & vbCrLf &
                   "VALUES (@JobID, @AssetID, @Quantity, @AssetIsConsumable, @ConsumeGuid, @ConsumedDate, @LocationName, @LocationID, @ContactID);" & vbCrLf &
                   "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strQuery, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        ' Parameter order must match SetParamsInsert, which fills them by index.
        With scCommand.Parameters
            .Add("@JobID", SqlDbType.BigInt)
            .Add("@AssetID", SqlDbType.BigInt)
            .Add("@Quantity", SqlDbType.BigInt)
            .Add("@AssetIsConsumable", SqlDbType.Bit)
            .Add("@ConsumeGuid", SqlDbType.UniqueIdentifier)
            .Add("@ConsumedDate", SqlDbType.DateTime)
            ' With no size given, the provider infers the length from the value.
            .Add("@LocationName", SqlDbType.NVarChar)
            .Add("@LocationID", SqlDbType.BigInt)
            .Add("@ContactID", SqlDbType.BigInt)
        End With
        Return scCommand
    End Function

    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        ' Returns only the new row version; if no row has @ConsumeID, the result set is empty.
        strQuery = "DECLARE @Output TABLE([ConsumeRowVersion] VARBINARY(8));" & vbCrLf &
                   "UPDATE [eaConsume]" & vbCrLf &
                   "SET [JobID] = @JobID, [AssetID] = @AssetID, [Quantity] = @Quantity, [AssetIsConsumable] = @AssetIsConsumable, [ConsumeGuid] = @ConsumeGuid, [ConsumedDate] = @ConsumedDate, [LocationName] = @LocationName, [LocationID] = @LocationID, [ContactID] = @ContactID" & vbCrLf &
                   "OUTPUT INSERTED.[ConsumeRowVersion] INTO @Output" & vbCrLf &
                   "WHERE [ConsumeID] = @ConsumeID;" & vbCrLf &
                   "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strQuery, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        ' @ConsumeID comes first to match index 0 in SetParamsUpdate.
        With scCommand.Parameters
            .Add("@ConsumeID", SqlDbType.BigInt)
            .Add("@JobID", SqlDbType.BigInt)
            .Add("@AssetID", SqlDbType.BigInt)
            .Add("@Quantity", SqlDbType.BigInt)
            .Add("@AssetIsConsumable", SqlDbType.Bit)
            .Add("@ConsumeGuid", SqlDbType.UniqueIdentifier)
            .Add("@ConsumedDate", SqlDbType.DateTime)
            .Add("@LocationName", SqlDbType.NVarChar)
            .Add("@LocationID", SqlDbType.BigInt)
            .Add("@ContactID", SqlDbType.BigInt)
        End With
        Return scCommand
    End Function

    ''' <summary>
    ''' Removes at most the one row with that key.
    ''' </summary>
    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        strQuery = "DELETE FROM [eaConsume]" & vbCrLf &
                   "WHERE [ConsumeID] = @ConsumeID"

        Dim scCommand As New SqlCommand(strQuery, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        With scCommand.Parameters
            .Add("@ConsumeID", SqlDbType.BigInt)
        End With
        Return scCommand
    End Function

    ''' <summary>
    ''' astrPartitionFields is Nothing in every call here, so rows match on ConsumeID alone. New
    ''' records carry ConsumeID 0, so they fall into WHEN NOT MATCHED BY TARGET as long as no table
    ''' row has key 0.
    ''' </summary>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        strQuery = "DECLARE @Output TABLE([ConsumeID] BIGINT, [ConsumeRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf &
                   "MERGE INTO [eaConsume] AS d" & vbCrLf &
                   "USING [#Source] AS s" & vbCrLf &
                   "ON (d.[ConsumeID] = s.[ConsumeID])" & vbCrLf

        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Example: partition fields {"JobID"} append AND (d.[JobID] = s.[JobID]) to the match
            ' condition.
            strQuery &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbCrLf
        End If

        If blnInsert Then
            strQuery &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strQuery &= "    THEN INSERT ([JobID], [AssetID], [Quantity], [AssetIsConsumable], [ConsumeGuid], [ConsumedDate], [LocationName], [LocationID], [ContactID])" & vbCrLf
            strQuery &= "    VALUES (s.[JobID], s.[AssetID], s.[Quantity], s.[AssetIsConsumable], s.[ConsumeGuid], s.[ConsumedDate], s.[LocationName], s.[LocationID], s.[ContactID])" & vbCrLf
        End If

        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, deletion is limited to target rows whose fields equal
                ' parameters named after them, for example d.[JobID] = @JobID.
                strQuery &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbCrLf
            Else
                strQuery &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strQuery &= "    THEN DELETE" & vbCrLf
        End If

        If blnUpdate Then
            ' Updates only rows where some column differs, counting NULL as equal to NULL.
            ' Example: d.LocationID NULL and s.LocationID 5 make both inner tests false, so the
            ' NOT is true and the row updates. Unchanged rows produce no output and are not
            ' counted. LocationName uses COLLATE DATABASE_DEFAULT because temp table columns take
            ' tempdb's collation, which may differ.
            strQuery &= "WHEN MATCHED AND ((NOT ((d.[JobID] IS NOT NULL AND s.[JobID] IS NOT NULL AND d.[JobID] = s.[JobID]) OR (d.[JobID] IS NULL AND s.[JobID] IS NULL))) OR (NOT ((d.[AssetID] IS NOT NULL AND s.[AssetID] IS NOT NULL AND d.[AssetID] = s.[AssetID]) OR (d.[AssetID] IS NULL AND s.[AssetID] IS NULL))) OR (NOT ((d.[Quantity] IS NOT NULL AND s.[Quantity] IS NOT NULL AND d.[Quantity] = s.[Quantity]) OR (d.[Quantity] IS NULL AND s.[Quantity] IS NULL))) OR (NOT ((d.[AssetIsConsumable] IS NOT NULL AND s.[AssetIsConsumable] IS NOT NULL AND d.[AssetIsConsumable] = s.[AssetIsConsumable]) OR (d.[AssetIsConsumable] IS NULL AND s.[AssetIsConsumable] IS NULL))) OR (NOT ((d.[ConsumeGuid] IS NOT NULL AND s.[ConsumeGuid] IS NOT NULL AND d.[ConsumeGuid] = s.[ConsumeGuid]) OR (d.[ConsumeGuid] IS NULL AND s.[ConsumeGuid] IS NULL))) OR (NOT ((d.[ConsumedDate] IS NOT NULL AND s.[ConsumedDate] IS NOT NULL AND d.[ConsumedDate] = s.[ConsumedDate]) OR (d.[ConsumedDate] IS NULL AND s.[ConsumedDate] IS NULL))) OR (NOT ((d.[LocationName] IS NOT NULL AND s.[LocationName] IS NOT NULL AND d.[LocationName] COLLATE DATABASE_DEFAULT = s.[LocationName] COLLATE DATABASE_DEFAULT) OR (d.[LocationName] IS NULL AND s.[LocationName] IS NULL))) OR (NOT ((d.[LocationID] IS NOT NULL AND s.[LocationID] IS NOT NULL AND d.[LocationID] = s.[LocationID]) OR (d.[LocationID] IS NULL AND s.[LocationID] IS NULL))) OR (NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))))" & vbCrLf
            strQuery &= "    THEN UPDATE SET d.[JobID] = s.[JobID], d.[AssetID] = s.[AssetID], d.[Quantity] = s.[Quantity], d.[AssetIsConsumable] = s.[AssetIsConsumable], d.[ConsumeGuid] = s.[ConsumeGuid], d.[ConsumedDate] = s.[ConsumedDate], d.[LocationName] = s.[LocationName], d.[LocationID] = s.[LocationID], d.[ContactID] = s.[ContactID]" & vbCrLf
        End If

        ' Captures s.[__RecordIndex__] so ProcessMerge can route each new key and version back to
        ' its record.
        strQuery &= "OUTPUT INSERTED.[ConsumeID], INSERTED.[ConsumeRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strQuery &= "SELECT * FROM @Output"

        Return New SqlCommand(strQuery, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    ''' <summary>
    ''' Joins on the uploaded keys so one statement removes them all.
    ''' </summary>
    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strQuery As String

        strQuery = "DELETE d" & vbCrLf &
                   "FROM [eaConsume] d" & vbCrLf &
                   "INNER JOIN [#Source] s ON d.[ConsumeID] = s.[ConsumeID]"

        Return New SqlCommand(strQuery, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    ''' <summary>
    ''' Counts returned by the bulk merge; Total is the sum of the three, so 2 inserted, 3 updated
    ''' and 0 deleted give 5.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure
    ''' <summary>
    ''' These appear in no command or row built in this class; setting them raises no
    ''' PropertyChanged and leaves the dirty flag alone.
    ''' </summary>
    Public Property JobGuidRef() As Guid = Guid.Empty
    Public Property AssetGuidRef() As Guid = Guid.Empty
    Public Property IsReadytoUpload() As Boolean = False


    ''' <summary>
    ''' Returns Nothing when no row matches; if several rows share the GUID, only the first row read
    ''' is returned.
    ''' </summary>
    Public Shared Function LoadByGuid(gidConsumeGuid As Guid, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbConsume
        Using scCommand As SqlCommand = CreateSelect({"[ConsumeGuid] = @ConsumeGuid"}, {CreateParam("@ConsumeGuid", SqlDbType.UniqueIdentifier, gidConsumeGuid)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Names the column positions of CreateSelect's result, ConsumeID at 0 through ContactID at 10;
    ''' the private constructor prevents instances.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const ConsumeID As Integer = 0
        Public Const JobID As Integer = 1
        Public Const AssetID As Integer = 2
        Public Const Quantity As Integer = 3
        Public Const AssetIsConsumable As Integer = 4
        Public Const ConsumeGuid As Integer = 5
        Public Const ConsumeRowVersion As Integer = 6
        Public Const ConsumedDate As Integer = 7
        Public Const LocationName As Integer = 8
        Public Const LocationID As Integer = 9
        Public Const ContactID As Integer = 10

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Asynchronously loads all DbConsume records.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbConsume))
        ' The command is disposed only after the awaited list is complete.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Asynchronously loads a DbConsume record by its primary key.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(lngConsumeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbConsume)
        ' Returns Nothing when no row has the key.
        Using scCommand As SqlCommand = CreateSelect({"[ConsumeID] = @ConsumeID"}, {CreateParam("@ConsumeID", SqlDbType.BigInt, lngConsumeID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Asynchronously saves (inserts or updates) a DbConsume record.
    ''' </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        ' Same decision as Save: insert when new, update when dirty, otherwise no call.
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
                    Try
                        ' Reads the OUTPUT row holding the new key and row version, as in Save.
                        If Await drReader.ReadAsync() Then
                            ConsumeID = drReader(0)
                            ConsumeRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalarAsync returns the first column of the first row, the new row
                ' version.
                ConsumeRowVersion = GetRowVersion(Await scCommand.ExecuteScalarAsync())
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    ''' <summary>
    ''' Asynchronously deletes a DbConsume record.
    ''' </summary>
    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        ' A record that was never saved has no row, so nothing is sent.
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Asynchronously saves a list of DbConsume records in bulk.
    ''' </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim mRecord As DbConsume
        Dim lstModified As New LinkedList(Of DbConsume)

        For Each mRecord In lstRecords
            If mRecord.m_blnIsNew OrElse mRecord.m_blnIsDirty Then
                lstModified.AddLast(mRecord)
            End If
        Next
        ' As in the synchronous Save, only new or dirty records are merged, without deletion.
        Return Await BulkMergeAsync(lstModified.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Asynchronously syncs a list of DbConsume records in bulk.
    ''' </summary>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        ' As in Sync, table rows whose key is absent from the list are deleted.
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Asynchronously deletes a list of DbConsume records in bulk.
    ''' </summary>
    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbConsume), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Creation and the merge are awaited, while the upload and the drop reuse the helpers shared
    ''' with BulkMerge. Flags are reset only after the merge completes.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(atRecords() As DbConsume, blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Dim mReturnChanges As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                mReturnChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        For Each mRecord As DbConsume In atRecords
            mRecord.m_blnIsNew = False
            mRecord.m_blnIsDirty = False
        Next
        Return mReturnChanges
    End Function

    Private Shared Async Function BulkDeleteAsync(atRecords() As DbConsume, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        ' Same steps as BulkDelete; table creation and the DELETE are awaited, while the bulk copy
        ' and the drop run synchronously.
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Dim drRow As DataRow
            Dim mRecord As DbConsume

            Using tbSource As DataTable = CreateBulkDeleteTable()
                For Each mRecord In atRecords
                    drRow = tbSource.NewRow()
                    mRecord.SetRowDelete(drRow)
                    tbSource.Rows.Add(drRow)
                Next

                Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBulkCopy.DestinationTableName = "#Source"
                    For Each colColumn As DataColumn In tbSource.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(colColumn.ColumnName, colColumn.ColumnName))
                    Next
                    scBulkCopy.WriteToServer(tbSource)
                End Using
            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return Await scDelete.ExecuteNonQueryAsync()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    Private Shared Async Function ProcessMergeAsync(atRecords() As DbConsume, scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer = 0
        Dim intUpdated As Integer = 0
        Dim intDeleted As Integer = 0

        Using SDRReader As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                Do While Await SDRReader.ReadAsync()
                    ' As in ProcessMerge, deleted rows have no source record, so only inserted and
                    ' updated rows write back.
                    If Not SDRReader.IsDBNull(3) Then
                        With atRecords(SDRReader(3))
                            .ConsumeID = SDRReader(0)
                            .ConsumeRowVersion = GetRowVersion(SDRReader(1))
                        End With
                    End If

                    Select Case CType(SDRReader(2), String).ToLowerInvariant()
                        Case "insert"
                            intInserted = intInserted + 1
                        Case "update"
                            intUpdated = intUpdated + 1
                        Case "delete"
                            intDeleted = intDeleted + 1
                    End Select
                Loop
            Finally
                SDRReader.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Must produce the same schema as CreateMergeSourceTempTable, since UploadMergeRecordsToTemp
    ''' and CreateBulkMerge expect those columns.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strQuery As String

        strQuery = "CREATE TABLE [#Source] ([ConsumeID] BIGINT, [JobID] BIGINT, [AssetID] BIGINT, [Quantity] BIGINT, [AssetIsConsumable] BIT, [ConsumeGuid] UNIQUEIDENTIFIER, [ConsumedDate] DATETIME, [LocationName] NVARCHAR(MAX), [LocationID] BIGINT, [ContactID] BIGINT, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Same single-column schema as CreateDeleteSourceTempTable.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strQuery As String

        strQuery = "CREATE TABLE [#Source] ([ConsumeID] BIGINT)"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Drops #Source like DropSourceTempTable, awaiting the command.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strQuery As String

        strQuery = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strQuery, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty result, like LoadFromCommand.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbConsume)
        Dim mRecord As DbConsume = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                If Await drReader.ReadAsync() Then
                    mRecord = New DbConsume(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return mRecord
    End Function

    ''' <summary>
    ''' Always returns a list, empty when no rows come back.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbConsume))
        Dim lstRecords As New List(Of DbConsume)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                Do While Await drReader.ReadAsync()
                    lstRecords.Add(New DbConsume(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function
End Class
