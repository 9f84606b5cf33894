' Maps records of the eaMobileCheckOut table to objects with change notification, and provides
' synchronous load, save, delete and bulk operations over a SqlConnection. Each object tracks two
' flags: m_blnIsNew, set only by the public constructor, and m_blnIsDirty, set by the editable
' property setters. Save uses these flags to choose INSERT, UPDATE or nothing, and the bulk paths
' use them to filter or reset records. The bulk operations copy rows into the temp table [#Source]
' with SqlBulkCopy, then run a MERGE or joined DELETE whose output reports keys, rowversions and
' actions. Column order is a shared contract between the SELECT text, the reader constructor,
' Ordinals, the parameter setters and the DataTable builders.
Option Explicit On
Option Infer On
Option Strict On

Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class DbCheckOut
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raised by RaisePropertyChanged from each setter, only when the stored value actually
    ''' changes.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' SqlCommand.CommandTimeout is measured in seconds, so every command built here may run for up
    ''' to 30000 seconds before timing out.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000


    ''' <summary>
    ''' The setter for this field does not set the dirty flag, because the key is server-generated
    ''' and changing it alone is not treated as an edit.
    ''' </summary>
    Private m_lngMobileCheckOutID As Long
    Private m_lngContactID As Long
    Private m_strMobileCheckOutAssetNo As String
    Private m_dMobileCheckOutDueDate As Date
    Private m_dMobileCheckOutScannedDate As Date
    Private m_gMobileCheckOutGuid As Guid
    ''' <summary>
    ''' Holds the server's 8-byte rowversion as an unsigned number, filled only from query or MERGE
    ''' output through GetRowVersion.
    ''' </summary>
    Private m_lngMobileCheckOutRowVersion As ULong


    ''' <summary>
    ''' True only for objects made by the public constructor. It is cleared after a successful
    ''' insert or bulk merge, and it decides between INSERT and UPDATE in Save.
    ''' </summary>
    Dim m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by setters when a value changes, and cleared after a save or bulk merge. Save and the
    ''' bulk Save use it to skip unchanged records.
    ''' </summary>
    Dim m_blnIsDirty As Boolean

    ''' <summary>
    ''' Assigned from INSERT and MERGE output. A new record keeps the default 0 until saved, and
    ''' that 0 is what the MERGE join compares on.
    ''' </summary>
    Public Property MobileCheckOutID() As Long
        Get
            Return m_lngMobileCheckOutID
        End Get
        Set(ByVal lngValue As Long)
            ' Object.Equals boxes both values and compares them, so assigning the current value
            ' raises no event and changes no flags.
            If Not Object.Equals(m_lngMobileCheckOutID, lngValue) Then
                m_lngMobileCheckOutID = lngValue
                RaisePropertyChanged("MobileCheckOutID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' This setter and the four after it share one pattern: store the value only when it differs,
    ''' mark the record dirty, then notify listeners.
    ''' </summary>
    Public Property ContactID() As Long
        Get
            Return m_lngContactID
        End Get
        Set(ByVal lngValue As Long)
            If Not Object.Equals(m_lngContactID, lngValue) Then
                m_lngContactID = lngValue
                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property


    Public Property MobileCheckOutAssetNo() As String
        Get
            Return m_strMobileCheckOutAssetNo
        End Get
        Set(ByVal strValue As String)
            If Not Object.Equals(m_strMobileCheckOutAssetNo, strValue) Then
                m_strMobileCheckOutAssetNo = strValue
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckOutAssetNo")
            End If
        End Set
    End Property

    Public Property MobileCheckOutDueDate() As Date
        Get
            Return m_dMobileCheckOutDueDate
        End Get
        Set(ByVal dValue As Date)
            If Not Object.Equals(m_dMobileCheckOutDueDate, dValue) Then
                m_dMobileCheckOutDueDate = dValue
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckOutDueDate")
            End If
        End Set
    End Property

    Public Property MobileCheckOutScannedDate() As Date
        Get
            Return m_dMobileCheckOutScannedDate
        End Get
        Set(ByVal dValue As Date)
            If Not Object.Equals(m_dMobileCheckOutScannedDate, dValue) Then
                m_dMobileCheckOutScannedDate = dValue
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckOutScannedDate")
            End If
        End Set
    End Property

    Public Property MobileCheckOutGuid() As Guid
        Get
            Return m_gMobileCheckOutGuid
        End Get
        Set(ByVal gValue As Guid)
            If Not Object.Equals(m_gMobileCheckOutGuid, gValue) Then
                m_gMobileCheckOutGuid = gValue
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckOutGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read-only outside the class. It is written only from server results after a load, insert,
    ''' update or merge.
    ''' </summary>
    Public Property MobileCheckOutRowVersion() As ULong
        Get
            Return m_lngMobileCheckOutRowVersion
        End Get
        Private Set(value As ULong)
            ' Its setter sets the dirty flag as well. Every caller here sets the rowversion just
            ' before clearing the flags, or on records the bulk path clears afterwards.
            If Not Object.Equals(m_lngMobileCheckOutRowVersion, value) Then
                m_lngMobileCheckOutRowVersion = value
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckOutRowVersion")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A record made this way counts as unsaved until Save or a bulk merge succeeds, so it cannot
    ''' be deleted before then.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Reads columns 0 through 6 by position. The reader must come from CreateSelect's column list,
    ''' and the flags stay False so the record starts clean.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        m_lngMobileCheckOutID = CType(drReader(0), Long)
        m_lngContactID = CType(drReader(1), Long)
        ' CType of a DBNull value to String throws here, so rows with a NULL asset number cannot
        ' be loaded through this constructor.
        m_strMobileCheckOutAssetNo = CType(drReader(2), String)
        m_dMobileCheckOutDueDate = CType(drReader(3), Date)
        m_dMobileCheckOutScannedDate = CType(drReader(4), Date)
        m_gMobileCheckOutGuid = CType(drReader(5), Guid)
        ' Only the rowversion tolerates NULL, which becomes 0. A stored rowversion of 00 00 00 00
        ' 00 00 00 2A loads as 42.
        m_lngMobileCheckOutRowVersion = If(drReader.IsDBNull(Ordinals.MobileCheckOutRowVersion), 0UL, GetRowVersion(CType(drReader(Ordinals.MobileCheckOutRowVersion), Byte())))
    End Sub

    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub


    ''' <summary>
    ''' Parameter positions follow the Add order in CreateInsert: ContactID, asset number, due date,
    ''' scanned date, then Guid. The key is left out because the server generates it.
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngContactID
        ' A Nothing string becomes DBNull.Value, because a parameter whose Value is Nothing is not
        ' sent as NULL.
        scCommand.Parameters(1).Value = If(CObj(m_strMobileCheckOutAssetNo), DBNull.Value)
        scCommand.Parameters(2).Value = m_dMobileCheckOutDueDate
        scCommand.Parameters(3).Value = m_dMobileCheckOutScannedDate
        scCommand.Parameters(4).Value = m_gMobileCheckOutGuid
    End Sub

    ''' <summary>
    ''' Position 0 is the key used in the UPDATE's WHERE, and the other five follow CreateUpdate's
    ''' Add order.
    ''' </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileCheckOutID
        scCommand.Parameters(1).Value = m_lngContactID
        scCommand.Parameters(2).Value = If(CObj(m_strMobileCheckOutAssetNo), DBNull.Value)
        scCommand.Parameters(3).Value = m_dMobileCheckOutDueDate
        scCommand.Parameters(4).Value = m_dMobileCheckOutScannedDate
        scCommand.Parameters(5).Value = m_gMobileCheckOutGuid
    End Sub


    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileCheckOutID
    End Sub

    ''' <summary>
    ''' Fills positions 0 to 5 in CreateBulkMergeTable's order. The key is included so the MERGE can
    ''' match existing rows, and a new record sends its default 0.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileCheckOutID
        drRow(1) = m_lngContactID
        ' A Nothing reference stored into a DataRow becomes DBNull, so it arrives in [#Source] as
        ' NULL.
        drRow(2) = m_strMobileCheckOutAssetNo
        drRow(3) = m_dMobileCheckOutDueDate
        drRow(4) = m_dMobileCheckOutScannedDate
        drRow(5) = m_gMobileCheckOutGuid
    End Sub

    ''' <summary>
    ''' Only the key is needed, because BulkDelete joins on MobileCheckOutID alone.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileCheckOutID
    End Sub

    ''' <summary>
    ''' Converts the server's big-endian rowversion bytes into a number. For example, 00 00 00 00 00
    ''' 00 01 00 reversed to little-endian and read by ToUInt64 gives 256, assuming a little-endian
    ''' platform.
    ''' </summary>
    Private Shared Function GetRowVersion(ByVal abytInput() As Byte) As ULong
        ' Reverses the caller's array in place, and ToUInt64 needs at least 8 bytes from offset 0.
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

    ''' <summary>
    ''' Returns every row as a clean, non-new object. An empty table gives an empty list.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbCheckOut)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Matches on the primary key, so at most one row can exist, and the result is Nothing when the
    ''' key is absent.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngMobileCheckOutID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbCheckOut
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckOutID] = @MobileCheckOutID"}, {CreateParam("@MobileCheckOutID", SqlDbType.BigInt, lngMobileCheckOutID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Chooses INSERT for new records and UPDATE for edited ones, and does nothing otherwise. After
    ''' either branch both flags are cleared.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scInsert As SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scInsert)

                ' When the reader returns no row, the key and rowversion keep their prior values,
                ' but the flags are still cleared.
                Using drReader As SqlDataReader = scInsert.ExecuteReader
                    Try
                        If drReader.Read Then
                            Me.MobileCheckOutID = CType(drReader(0), Long)
                            Me.MobileCheckOutRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using

                ' Clearing the flags after the reader closes means a second Save call without
                ' edits sends nothing.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scUpdate)
                ' The UPDATE's OUTPUT goes into @Output and the batch selects it back, so the
                ' scalar is the new rowversion bytes of the updated row.
                Me.MobileCheckOutRowVersion = GetRowVersion(CType(scUpdate.ExecuteScalar, Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Removes the row whose key matches MobileCheckOutID. The in-memory flags are not changed
    ''' afterwards.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If Not m_blnIsNew Then
            Using scDelete As SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scDelete)

                scDelete.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Filters to new or dirty records before merging, preserving list order. The LinkedList is
    ''' turned into an array, so later indexes refer to this filtered array rather than the original
    ''' list.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Dim RecordX As DbCheckOut

        Dim lstToSave As New LinkedList(Of DbCheckOut)
        For Each RecordX In lstRecords
            ' OrElse skips the dirty check for new records. Either flag alone is enough to include
            ' the record.
            If RecordX.m_blnIsNew OrElse RecordX.m_blnIsDirty Then lstToSave.AddLast(RecordX)
        Next

        Return BulkMerge(lstToSave.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Passes every record with insert, update and delete enabled. Table rows whose key is not in
    ''' the list are deleted, and each list record is inserted or updated as needed.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Stages all the records' keys and returns the DELETE's affected row count. Records are
    ''' removed even if they were never saved, as long as some row carries the same key.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbCheckOut), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Shared by Save and Sync, which differ only in which records and which MERGE branches they
    ''' pass. The Finally block guarantees the drop after CREATE succeeds.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords() As DbCheckOut, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim RecordX As DbCheckOut

        ' This runs before Try: if the CREATE fails, nothing was created and there is nothing to
        ' drop.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Try

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' Assigning to the function name stores the result. The Return below repeats it
                ' after the flags are reset.
                BulkMerge = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using


        Finally

            ' Runs on both success and failure. If the transaction was already rolled back by a
            ' server error, this DROP can raise an error of its own that replaces the original
            ' one.
            DropSourceTempTable(scConnection, stTransaction)

        End Try

        ' Reached only when the merge completed. Every uploaded record is marked clean, including
        ' ones the MERGE left untouched because nothing differed.
        For Each RecordX In atRecords
            RecordX.m_blnIsNew = False
            RecordX.m_blnIsDirty = False
        Next

        Return BulkMerge

    End Function

    ''' <summary>
    ''' Creates a key-only [#Source], copies the keys into it, and deletes the table rows that join
    ''' on them. The temp table is dropped in Finally after the Return value is computed.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords() As DbCheckOut, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
        Dim RecordX As DbCheckOut
        Dim drRow As DataRow

        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try


            ' The DataTable is built in memory first so SqlBulkCopy can send all keys in one
            ' operation.
            Using dtTable As DataTable = CreateBulkDeleteTable()

                For Each RecordX In atRecords
                    drRow = dtTable.NewRow()
                    RecordX.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next

                Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    Dim dcColumn As DataColumn

                    ' The name is resolved on the server inside this connection's session, so the
                    ' table created above is the one found.
                    scBulkCopy.DestinationTableName = "#Source"

                    For Each dcColumn In dtTable.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtTable)

                End Using

            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                ' The returned count includes only rows actually removed. Duplicate keys in the
                ' list still delete each table row once.
                Return scDelete.ExecuteNonQuery

            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

    End Function

    Private Shared Function ProcessMerge(ByVal atRecords() As DbCheckOut, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim lngInserted As Integer
        Dim lngUpdated As Integer
        Dim lngDeleted As Integer


        Using drReader As SqlDataReader = scMerge.ExecuteReader
            Try
                Do While drReader.Read
                    ' Deleted target rows have no source side, so s.[__RecordIndex__] is NULL for
                    ' them.
                    If Not drReader.IsDBNull(3) Then
                        ' The identity value equals the array position because rows were
                        ' bulk-copied in array order starting at 0. The result is then cast from
                        ' BIGINT to Integer.
                        With atRecords(CType(drReader(3), Integer))
                            .MobileCheckOutID = CType(drReader(0), Long)
                            .MobileCheckOutRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End With
                    End If

                    ' For an inserted row this line counts the action after the record has
                    ' received its new key. A deleted row is only counted.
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

        ' Total is derived in the Changes constructor as the sum of the three counts.
        Return New Changes(lngInserted, lngUpdated, lngDeleted)
    End Function

    ''' <summary>
    ''' Builds a DataTable in array order with one row per record, then bulk-copies it into
    ''' [#Source]. That order determines the __RecordIndex__ values used by ProcessMerge.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbCheckOut, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim RecordX As DbCheckOut
        Dim drRow As DataRow

        Using dtTable As DataTable = CreateBulkMergeTable()

            For Each RecordX In atRecords
                drRow = dtTable.NewRow()
                RecordX.SetRowMerge(drRow)
                dtTable.Rows.Add(drRow)
            Next

            Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                Dim dcColumn As DataColumn

                ' The destination must already exist on this connection and transaction, created
                ' by CreateMergeSourceTempTable.
                scBulkCopy.DestinationTableName = "#Source"

                ' Mappings go by column name. The temp table's __RecordIndex__ has no source
                ' column, so the server fills it from its identity.
                For Each dcColumn In dtTable.Columns
                    scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                scBulkCopy.WriteToServer(dtTable)

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Creates a session-scoped temp table. A second CREATE on the same connection before the drop
    ''' fails because [#Source] already exists.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        ' The column types match CreateBulkMergeTable. The identity column starts at 0 and steps
        ' by 1 to give zero-based array indexes.
        strSQL = "CREATE TABLE [#Source] ([MobileCheckOutID] BIGINT, [ContactID] BIGINT, [MobileCheckOutAssetNo] NVARCHAR(MAX), [MobileCheckOutDueDate] DATETIME, [MobileCheckOutScannedDate] DATETIME, [MobileCheckOutGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Used only for bulk delete, and holds keys alone.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([MobileCheckOutID] BIGINT)"

        Using scCreate As New SqlCommand(strSQL, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Shared cleanup for both bulk paths. It must run on the same connection that created the
    ''' table.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scDrop As New SqlCommand(strSQL, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must equal the [#Source] column names because SqlBulkCopy maps them by name.
    ''' The order must match SetRowMerge's positions.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtTable As New DataTable("eaMobileCheckOut")

        dtTable.Columns.Add("MobileCheckOutID", GetType(Long))
        dtTable.Columns.Add("ContactID", GetType(Long))
        dtTable.Columns.Add("MobileCheckOutAssetNo", GetType(String))
        dtTable.Columns.Add("MobileCheckOutDueDate", GetType(Date))
        dtTable.Columns.Add("MobileCheckOutScannedDate", GetType(Date))
        dtTable.Columns.Add("MobileCheckOutGuid", GetType(Guid))

        Return dtTable
    End Function

    ''' <summary>
    ''' One key column, matching the delete temp table and SetRowDelete.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtTable As New DataTable("eaMobileCheckOut")

        dtTable.Columns.Add("MobileCheckOutID", GetType(Long))

        Return dtTable
    End Function

    ''' <summary>
    ''' Reads only the first row, and returns Nothing if there is none. The reader is closed in
    ''' Finally as well as disposed.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbCheckOut
        Dim ObjectX As DbCheckOut = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                If drReader.Read() Then
                    ObjectX = New DbCheckOut(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return ObjectX
    End Function

    ''' <summary>
    ''' Builds one object per row in reader order, and returns an empty list when the command yields
    ''' nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbCheckOut)
        Dim lstObjects As New List(Of DbCheckOut)

        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                Do While drReader.Read()
                    lstObjects.Add(New DbCheckOut(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstObjects
    End Function

    ''' <summary>
    ''' Creates a typed parameter with its value set in one expression, for the WHERE filters passed
    ''' to CreateSelect.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    ''' <summary>
    ''' Column order in the SELECT defines the positions read by the reader constructor and listed
    ''' in Ordinals. The WHERE and ORDER BY fragments are inserted as raw SQL text, and values
    ''' should go through aspParams.
    ''' </summary>
    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL =
            "SELECT [MobileCheckOutID], [ContactID], [MobileCheckOutAssetNo], [MobileCheckOutDueDate], [MobileCheckOutScannedDate], [MobileCheckOutGuid], [MobileCheckOutRowVersion]" & vbNewLine &
            "FROM [eaMobileCheckOut]"

        ' Each condition is wrapped in parentheses and joined with AND. For example, {"A = 1", "B
        ' = 2"} becomes WHERE (A = 1) AND (B = 2) on two lines.
        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then strSQL &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        ' Sort terms are joined with commas. For example, {"[ContactID]", "[MobileCheckOutDueDate]
        ' DESC"} gives ORDER BY [ContactID], [MobileCheckOutDueDate] DESC.
        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then strSQL &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then scCommand.Parameters.AddRange(aspParams)

        Return scCommand
    End Function

    ''' <summary>
    ''' Parameters are added without values. SetParamsInsert fills them by position, so the Add
    ''' order here is a contract with it.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' OUTPUT goes into a table variable and is then selected back, so the caller reads the
        ' generated key and rowversion as a normal result set.
        strSQL =
            "DECLARE @Output TABLE([MobileCheckOutID] BIGINT, [MobileCheckOutRowVersion] VARBINARY(8));" & vbNewLine &
            "INSERT INTO [eaMobileCheckOut] ([ContactID], [MobileCheckOutAssetNo], [MobileCheckOutDueDate], [MobileCheckOutScannedDate], [MobileCheckOutGuid])" & vbNewLine &
            "OUTPUT INSERTED.[MobileCheckOutID], INSERTED.[MobileCheckOutRowVersion] INTO @Output" & vbNewLine &
                                "VALUES (@ContactID, @MobileCheckOutAssetNo, @MobileCheckOutDueDate, @MobileCheckOutScannedDate, @MobileCheckOutGuid);" & vbNewLine &
            "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@MobileCheckOutAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@MobileCheckOutDueDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckOutScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckOutGuid", SqlDbType.UniqueIdentifier)

        Return scCommand

    End Function

    ''' <summary>
    ''' Parameter 0 is the key and 1 to 5 are the data columns, in the order SetParamsUpdate fills
    ''' them.
    ''' </summary>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' When the WHERE matches no row, @Output stays empty and the final SELECT returns no rows.
        strSQL =
            "DECLARE @Output TABLE([MobileCheckOutRowVersion] VARBINARY(8));" & vbNewLine &
            "UPDATE [eaMobileCheckOut]" & vbNewLine &
            "SET [ContactID] = @ContactID, [MobileCheckOutAssetNo] = @MobileCheckOutAssetNo, [MobileCheckOutDueDate] = @MobileCheckOutDueDate, [MobileCheckOutScannedDate] = @MobileCheckOutScannedDate, [MobileCheckOutGuid] = @MobileCheckOutGuid" & vbNewLine &
            "OUTPUT INSERTED.[MobileCheckOutRowVersion] INTO @Output" & vbNewLine &
            "WHERE [MobileCheckOutID] = @MobileCheckOutID;" & vbNewLine &
            "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        scCommand.Parameters.Add("@MobileCheckOutID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@MobileCheckOutAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@MobileCheckOutDueDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckOutScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckOutGuid", SqlDbType.UniqueIdentifier)

        Return scCommand

    End Function

    ''' <summary>
    ''' Single-key delete. SetParamsDelete fills its one parameter.
    ''' </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL =
            "DELETE FROM [eaMobileCheckOut]" & vbNewLine &
            "WHERE [MobileCheckOutID] = @MobileCheckOutID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        scCommand.Parameters.Add("@MobileCheckOutID", SqlDbType.BigInt)

        Return scCommand

    End Function

    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        ' @Output records the inserted key, rowversion, MERGE action and source index, which
        ' ProcessMerge reads by positions 0 to 3.
        strSQL =
            "DECLARE @Output TABLE([MobileCheckOutID] BIGINT, [MobileCheckOutRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine &
            "MERGE INTO [eaMobileCheckOut] AS d" & vbNewLine &
            "USING [#Source] AS s" & vbNewLine &
            "ON (d.[MobileCheckOutID] = s.[MobileCheckOutID])" & vbNewLine

        ' Optional partition fields add equality conditions to the join. For example,
        ' {"ContactID"} appends AND (d.[ContactID] = s.[ContactID]).
        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbNewLine

        ' New rows take all data columns from the source. The key is omitted so the server
        ' generates it.
        If blnInsert Then
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSQL &= "    THEN INSERT ([ContactID], [MobileCheckOutAssetNo], [MobileCheckOutDueDate], [MobileCheckOutScannedDate], [MobileCheckOutGuid])" & vbNewLine
            strSQL &= "    VALUES (s.[ContactID], s.[MobileCheckOutAssetNo], s.[MobileCheckOutDueDate], s.[MobileCheckOutScannedDate], s.[MobileCheckOutGuid])" & vbNewLine
        End If

        ' Without partition fields the delete branch applies to the whole target table. With them,
        ' only target rows whose fields equal the matching parameters are deleted.
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' The clause refers to a parameter named after each field, such as @ContactID. No
                ' such parameters are added in this function.
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbNewLine
            Else
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSQL &= "    THEN DELETE" & vbNewLine
        End If

        ' The update branch fires only when at least one column differs. Matched but identical
        ' rows produce no output and no update count.
        If blnUpdate Then
            ' Each column test treats two NULLs as equal and a NULL against a value as different.
            ' For example, NULL versus NULL is no change, while NULL versus 'A1' triggers an
            ' update. The asset number is compared under the database default collation.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))) OR (NOT ((d.[MobileCheckOutAssetNo] IS NOT NULL AND s.[MobileCheckOutAssetNo] IS NOT NULL AND d.[MobileCheckOutAssetNo] COLLATE DATABASE_DEFAULT = s.[MobileCheckOutAssetNo] COLLATE DATABASE_DEFAULT) OR (d.[MobileCheckOutAssetNo] IS NULL AND s.[MobileCheckOutAssetNo] IS NULL))) OR (NOT ((d.[MobileCheckOutDueDate] IS NOT NULL AND s.[MobileCheckOutDueDate] IS NOT NULL AND d.[MobileCheckOutDueDate] = s.[MobileCheckOutDueDate]) OR (d.[MobileCheckOutDueDate] IS NULL AND s.[MobileCheckOutDueDate] IS NULL))) OR (NOT ((d.[MobileCheckOutScannedDate] IS NOT NULL AND s.[MobileCheckOutScannedDate] IS NOT NULL AND d.[MobileCheckOutScannedDate] = s.[MobileCheckOutScannedDate]) OR (d.[MobileCheckOutScannedDate] IS NULL AND s.[MobileCheckOutScannedDate] IS NULL))) OR (NOT ((d.[MobileCheckOutGuid] IS NOT NULL AND s.[MobileCheckOutGuid] IS NOT NULL AND d.[MobileCheckOutGuid] = s.[MobileCheckOutGuid]) OR (d.[MobileCheckOutGuid] IS NULL AND s.[MobileCheckOutGuid] IS NULL))))" & vbNewLine
            strSQL &= "    THEN UPDATE SET d.[ContactID] = s.[ContactID], d.[MobileCheckOutAssetNo] = s.[MobileCheckOutAssetNo], d.[MobileCheckOutDueDate] = s.[MobileCheckOutDueDate], d.[MobileCheckOutScannedDate] = s.[MobileCheckOutScannedDate], d.[MobileCheckOutGuid] = s.[MobileCheckOutGuid]" & vbNewLine
        End If

        ' For a DELETE action, INSERTED columns and the source index come back NULL. Only the
        ' source index is checked for NULL before use.
        strSQL &= "OUTPUT INSERTED.[MobileCheckOutID], INSERTED.[MobileCheckOutRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        strSQL &= "SELECT * FROM @Output"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }

    End Function

    ''' <summary>
    ''' Deletes every target row whose key appears in [#Source]. A staged key with no matching row
    ''' has no effect.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String

        strSQL =
            "DELETE d" & vbNewLine &
            "FROM [eaMobileCheckOut] d" & vbNewLine &
            "INNER JOIN [#Source] s ON d.[MobileCheckOutID] = s.[MobileCheckOutID]"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
    End Function

    Public Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' Filters on the Guid column and returns the first row read, or Nothing. If several rows share
    ''' the Guid, which one comes first is not defined because there is no ORDER BY.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidMobileCheckOutIGuid As Guid, ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As DbCheckOut
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckOutGuid] = @MobileCheckOutGuid"}, {CreateParam("@MobileCheckOutGuid", SqlDbType.UniqueIdentifier, gidMobileCheckOutIGuid)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Column positions in CreateSelect's result set. The private constructor prevents instances,
    ''' so only the constants are used.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const MobileCheckOutID As Integer = 0
        Public Const ContactID As Integer = 1
        Public Const MobileCheckOutAssetNo As Integer = 2
        Public Const MobileCheckOutDueDate As Integer = 3
        Public Const MobileCheckOutScannedDate As Integer = 4
        Public Const MobileCheckOutGuid As Integer = 5
        Public Const MobileCheckOutRowVersion As Integer = 6

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Result of a bulk merge. Total is computed once in the constructor, so later changes to the
    ''' other fields do not update it.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            ' For example, 4 inserted, 0 updated and 2 deleted give a Total of 6.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure

End Class
