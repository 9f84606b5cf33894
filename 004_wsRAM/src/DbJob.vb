' Maps rows of the eaJob table to objects that track whether they are new or changed, and writes
' them back one at a time or in bulk. A single-record save picks INSERT or UPDATE from the
' m_blnIsNew and m_blnIsDirty flags and stores the JobID and row version the server hands back.
' The bulk Save, Sync and Delete calls copy records into a session temp table #Source with
' SqlBulkCopy, run one MERGE or DELETE joined to it, and then drop it, so two such calls must not
' overlap on the same connection. Readers become objects through the Ordinals positions, which
' depend on the column order CreateSelect emits. The async methods follow the same steps as their
' synchronous twins.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbJob
    Implements INotifyPropertyChanged

#Region " Constants "

    ''' <summary>
    ''' CommandTimeout counts seconds, so a command given this value may run for 30000 seconds
    ''' before it times out. The SqlBulkCopy uploads and the Guid translation query do not apply it.
    ''' </summary>
    Public Const SQLTIMEOUT As Int32 = 30000

#End Region

#Region " Fields "

    ''' <summary>
    ''' Identity assigned by the server. It is zero on a new record until Save or a merge writes the
    ''' generated value back.
    ''' </summary>
    Private m_lngJobID As Int64
    Private m_dJobDate As Date
    Private m_strJobCode As String
    Private m_strJobNumber As String
    Private m_strJobDescription As String
    Private m_blnJobIsActive As Boolean
    Private m_lngContactID As Int64
    Private m_lngAssetID As Int64
    Private m_gJobGuid As Guid
    ''' <summary>
    ''' Row version held as an unsigned number. It is Nothing when the column was NULL or the record
    ''' has never been saved.
    ''' </summary>
    Private m_lngJobRowVersion As UInt64?

    ''' <summary>
    ''' True only for objects built with the parameterless constructor. It makes Save insert instead
    ''' of update and makes Delete skip the statement. A successful save or merge clears it.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every setter except JobID's, and only when the value really changes. For a record
    ''' that is not new, Save issues an UPDATE only while this is True.
    ''' </summary>
    Private m_blnIsDirty As Boolean

#End Region

#Region " Properties "

    Public Property JobID As Int64
        Get
            Return m_lngJobID
        End Get

        Set(value As Int64)
            ' This setter raises PropertyChanged but does not mark the record dirty. Changing only
            ' JobID on a loaded record therefore gives Save nothing to send. The new value also
            ' becomes the WHERE key in SetParamsUpdate and SetParamsDelete.
            If Not Object.Equals(m_lngJobID, value) Then
                m_lngJobID = value
                RaisePropertyChanged("JobID")
            End If
        End Set
    End Property

    Public Property JobDate As Date
        Get
            Return m_dJobDate
        End Get

        Set(value As Date)
            ' Equal values are skipped, so PropertyChanged fires and the dirty flag is set only on
            ' a real change. Assigning the same date again leaves a clean record clean.
            If Not Object.Equals(m_dJobDate, value) Then
                m_dJobDate = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobDate")
            End If
        End Set
    End Property

    Public Property JobCode As String
        Get
            Return m_strJobCode
        End Get

        Set(value As String)
            ' Object.Equals compares string contents and treats two Nothing values as equal. Going
            ' from Nothing to Nothing is no change, but going from Nothing to an empty string is
            ' one.
            If Not Object.Equals(m_strJobCode, value) Then
                m_strJobCode = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobCode")
            End If
        End Set
    End Property

    Public Property JobNumber As String
        Get
            Return m_strJobNumber
        End Get

        Set(value As String)
            If Not Object.Equals(m_strJobNumber, value) Then
                m_strJobNumber = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobNumber")
            End If
        End Set
    End Property

    Public Property JobDescription As String
        Get
            Return m_strJobDescription
        End Get

        Set(value As String)
            If Not Object.Equals(m_strJobDescription, value) Then
                m_strJobDescription = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobDescription")
            End If
        End Set
    End Property

    Public Property JobIsActive As Boolean
        Get
            Return m_blnJobIsActive
        End Get

        Set(value As Boolean)
            If Not Object.Equals(m_blnJobIsActive, value) Then
                m_blnJobIsActive = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobIsActive")
            End If
        End Set
    End Property

    Public Property ContactID As Int64
        Get
            Return m_lngContactID
        End Get

        Set(value As Int64)
            If Not Object.Equals(m_lngContactID, value) Then
                m_lngContactID = value
                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property

    Public Property AssetID As Int64
        Get
            Return m_lngAssetID
        End Get

        Set(value As Int64)
            If Not Object.Equals(m_lngAssetID, value) Then
                m_lngAssetID = value
                m_blnIsDirty = True
                RaisePropertyChanged("AssetID")
            End If
        End Set
    End Property

    Public Property JobGuid As Guid
        Get
            Return m_gJobGuid
        End Get

        Set(value As Guid)
            If Not Object.Equals(m_gJobGuid, value) Then
                m_gJobGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobGuid")
            End If
        End Set
    End Property

    Public Property JobRowVersion As UInt64?
        Get
            Return m_lngJobRowVersion
        End Get

        Private Set(value As UInt64?)
            If Not Object.Equals(m_lngJobRowVersion, value) Then
                m_lngJobRowVersion = value
                m_blnIsDirty = True
                RaisePropertyChanged("JobRowVersion")
            End If
        End Set
    End Property

#End Region

#Region " Instance Methods "

    ''' <summary>
    ''' This constructor is the only path that marks a record as new, so its first Save inserts it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Fields are written directly, so no PropertyChanged events fire and both flags stay False: a
    ''' loaded record counts as existing and clean. Only JobCode and JobRowVersion may be DBNull. A
    ''' NULL in any other column makes its conversion throw InvalidCastException. The reader must
    ''' use the column order of CreateSelect, because the positions come from Ordinals.
    ''' </summary>
    Protected Sub New(drReader As SqlDataReader)
        MyBase.New()
        m_lngJobID = CLng(drReader(Ordinals.JobID))
        m_dJobDate = CDate(drReader(Ordinals.JobDate))
        m_strJobCode = CStr(If(drReader.IsDBNull(Ordinals.JobCode), Nothing, drReader(Ordinals.JobCode)))
        m_strJobNumber = CStr(drReader(Ordinals.JobNumber))
        m_strJobDescription = CStr(drReader(Ordinals.JobDescription))
        m_blnJobIsActive = CBool(drReader(Ordinals.JobIsActive))
        m_lngContactID = CLng(drReader(Ordinals.ContactID))
        m_lngAssetID = CLng(drReader(Ordinals.AssetID))
        m_gJobGuid = DirectCast(drReader(Ordinals.JobGuid), Guid)
        ' GetRowVersion reverses the array it is given in place. Here that is the array the reader
        ' just returned, and nothing else reads it.
        m_lngJobRowVersion = If(Not drReader.IsDBNull(Ordinals.JobRowVersion), GetRowVersion(DirectCast(drReader(Ordinals.JobRowVersion), Byte())), New Nullable(Of UInt64))
    End Sub

    ''' <summary>
    ''' Handlers run synchronously on the thread that set the property.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Parameter indices must follow the Add order in CreateInsert. JobID and the row version are
    ''' left for the server to produce. A Nothing JobCode is sent as DBNull.Value.
    ''' </summary>
    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_dJobDate
        scCommand.Parameters(1).Value = If(m_strJobCode, DBNull.Value)
        scCommand.Parameters(2).Value = m_strJobNumber
        scCommand.Parameters(3).Value = m_strJobDescription
        scCommand.Parameters(4).Value = m_blnJobIsActive
        scCommand.Parameters(5).Value = m_lngContactID
        scCommand.Parameters(6).Value = m_lngAssetID
        scCommand.Parameters(7).Value = m_gJobGuid
    End Sub

    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngJobID
        scCommand.Parameters(1).Value = m_dJobDate
        scCommand.Parameters(2).Value = If(m_strJobCode, DBNull.Value)
        scCommand.Parameters(3).Value = m_strJobNumber
        scCommand.Parameters(4).Value = m_strJobDescription
        scCommand.Parameters(5).Value = m_blnJobIsActive
        scCommand.Parameters(6).Value = m_lngContactID
        scCommand.Parameters(7).Value = m_lngAssetID
        scCommand.Parameters(8).Value = m_gJobGuid
    End Sub

    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngJobID
    End Sub

    ''' <summary>
    ''' Positions match the columns of CreateBulkMergeTable. JobID is included so the MERGE can
    ''' match existing rows. The temp table's __RecordIndex__ is not set here and is filled by its
    ''' identity.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        drRow(0) = m_lngJobID
        drRow(1) = m_dJobDate
        drRow(2) = If(m_strJobCode, DBNull.Value)
        drRow(3) = m_strJobNumber
        drRow(4) = m_strJobDescription
        drRow(5) = m_blnJobIsActive
        drRow(6) = m_lngContactID
        drRow(7) = m_lngAssetID
        drRow(8) = m_gJobGuid
    End Sub

    ''' <summary>
    ''' The key is the only value needed to join against eaJob.
    ''' </summary>
    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(0) = m_lngJobID
    End Sub

#End Region

#Region " Static Methods "
    ''' <summary>
    ''' Reverses the array in place, then reads eight bytes with BitConverter. On a little-endian
    ''' machine this turns most-significant-first bytes into the matching number, so a later version
    ''' yields a larger value. Example: bytes 00 00 00 00 00 00 07 D1 reverse to D1 07 00 00 00 00
    ''' 00 00, which reads as 0x07D1 = 2001. A Nothing or shorter input throws.
    ''' </summary>
    Private Shared Function GetRowVersion(abytInput As Byte()) As UInt64
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

#Region " Select "

    ''' <summary>
    ''' There is no WHERE or ORDER BY, so every row is loaded in whatever order the server returns.
    ''' An empty table gives an empty list.
    ''' </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbJob)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the ID.
    ''' </summary>
    Public Shared Function LoadByID(lngJobID As Int64, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbJob
        Using scCommand As SqlCommand = CreateSelect({"[JobID] = @JobID"}, {CreateParam("@JobID", SqlDbType.BigInt, lngJobID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' A new record is inserted and a dirty existing one is updated. A clean existing record causes
    ''' no database call at all.
    ''' </summary>
    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' The batch's only result set is the SELECT from @Output: one row holding the
                ' generated JobID and row version.
                Using drReader As SqlDataReader = scCommand.ExecuteReader
                    Try
                        ' If the read finds no row, JobID stays at its old value, yet the flags
                        ' below are still cleared.
                        If drReader.Read Then
                            JobID = CLng(drReader(0))
                            JobRowVersion = GetRowVersion(DirectCast(drReader(1), Byte()))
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
                ' ExecuteScalar returns the first column of the first row, which is the new row
                ' version. If no row has m_lngJobID, @Output is empty and the scalar is Nothing.
                ' GetRowVersion then throws before the flags are cleared, so the record stays
                ' dirty.
                JobRowVersion = GetRowVersion(DirectCast(scCommand.ExecuteScalar, Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' A record that was never saved causes no statement. Its flags are left as they were after the
    ''' delete.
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
    ''' Only new or dirty records are sent, in list order. The merge runs with insert and update
    ''' enabled and delete disabled, so table rows missing from the list stay untouched. An empty
    ''' selection still creates and drops #Source and returns all zeros.
    ''' </summary>
    Public Shared Function Save(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Dim llstRecords As New LinkedList(Of DbJob)
        For Each dbtRecord As DbJob In lstRecords
            If dbtRecord.m_blnIsNew OrElse dbtRecord.m_blnIsDirty Then llstRecords.AddLast(dbtRecord)
        Next

        Return BulkMerge(llstRecords.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Every record is sent and delete is enabled. With no partition fields, any eaJob row whose
    ''' JobID is absent from the list is removed. Example: the table holds IDs 1, 2 and 3, and the
    ''' list holds an edited 1, an unchanged 2 and a new record. Then 1 is updated, 2 produces no
    ''' action, the new record is inserted and 3 is deleted, giving Changes(1, 1, 1) with Total 3.
    ''' </summary>
    Public Shared Function Sync(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the count of eaJob rows removed. IDs that are not in the table add nothing, and the
    ''' objects' flags are not touched.
    ''' </summary>
    Public Shared Function Delete(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' The temp table is created before the Try, so a failed CREATE does not lead to a DROP of a
    ''' missing table. The Finally drops #Source even when the upload or merge throws, so the
    ''' session can create it again later. Flags are cleared only after success, and for every
    ''' record passed in, including rows the merge left unchanged.
    ''' </summary>
    Private Shared Function BulkMerge(atRecords As DbJob(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' Assigning the function name sets the return value and still lets Using dispose
                ' the command.
                BulkMerge = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        For Each dbtRecord As DbJob In atRecords
            dbtRecord.m_blnIsNew = False
            dbtRecord.m_blnIsDirty = False
        Next
    End Function

    Private Shared Function BulkDelete(atRecords As DbJob(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        ' Follows the same create, upload, run and drop sequence as BulkMerge, using a one-column
        ' #Source.
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try
            Using dtParams As DataTable = CreateBulkDeleteTable()
                For Each dbtRecord As DbJob In atRecords
                    Dim drRow As DataRow = dtParams.NewRow
                    dbtRecord.SetRowDelete(drRow)
                    dtParams.Rows.Add(drRow)
                Next

                ' The bulk copy runs inside the caller's transaction. Columns are mapped by name,
                ' so DataTable column order does not have to match #Source.
                Using sbc As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbc.DestinationTableName = "#Source"
                    For Each ocColumn As DataColumn In dtParams.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(ocColumn.ColumnName, ocColumn.ColumnName))
                    Next
                    sbc.WriteToServer(dtParams)
                End Using
            End Using

            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                BulkDelete = scCommand.ExecuteNonQuery
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    Private Shared Function ProcessMerge(atRecords As DbJob(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader
            Try
                Do While drReader.Read
                    ' The record index is NULL for rows removed by WHEN NOT MATCHED BY SOURCE,
                    ' because they come from no source row. Those rows are only counted.
                    If Not drReader.IsDBNull(3) Then
                        ' The index equals the position in atRecords, since #Source numbers
                        ' uploaded rows from 0 in upload order. Example: the third record uploaded
                        ' has index 2, so its JobID and row version land on atRecords(2). Setting
                        ' JobID this way raises PropertyChanged.
                        With atRecords(CInt(drReader(3)))
                            .JobID = CLng(drReader(0))
                            .JobRowVersion = GetRowVersion(DirectCast(drReader(1), Byte()))
                        End With
                    End If

                    ' $action yields INSERT, UPDATE or DELETE. Lowercasing makes the match
                    ' independent of that casing.
                    Select Case CStr(drReader(2)).ToLowerInvariant
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        ' Total is computed from the three counts inside the Changes constructor.
        ProcessMerge = New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Builds one DataTable row per record in array order and bulk-copies them into #Source by
    ''' column name. __RecordIndex__ has no DataTable column, so the identity numbers the rows.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbJob(), scConnection As SqlConnection, stTransaction As SqlTransaction)
        Using dtParams As DataTable = CreateBulkMergeTable()
            For Each dbtRecord As DbJob In atRecords
                Dim drRow As DataRow = dtParams.NewRow
                dbtRecord.SetRowMerge(drRow)
                dtParams.Rows.Add(drRow)
            Next

            Using sbc As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbc.DestinationTableName = "#Source"
                For Each ocColumn As DataColumn In dtParams.Columns
                    sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(ocColumn.ColumnName, ocColumn.ColumnName))
                Next
                sbc.WriteToServer(dtParams)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A local temp table is visible only to this session. Its column list must match
    ''' CreateBulkMergeTable by name, and its async twin must carry the same SQL. IDENTITY(0, 1)
    ''' supplies the zero-based index that ProcessMerge uses to find records.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([JobID] BIGINT, [JobDate] DATETIME, [JobCode] NVARCHAR(MAX), [JobNumber] NVARCHAR(MAX), [JobDescription] NVARCHAR(MAX), [JobIsActive] BIT, [ContactID] BIGINT, [AssetID] BIGINT, [JobGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Holds only the key column, matching CreateBulkDeleteTable.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([JobID] BIGINT)"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Fails if #Source does not exist on this session.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must equal those of #Source, because the bulk copy maps by name. The table name
    ''' plays no part, since DestinationTableName is set separately.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtTable As New DataTable("eaJob")
        dtTable.Columns.Add("JobID", GetType(Int64))
        dtTable.Columns.Add("JobDate", GetType(Date))
        dtTable.Columns.Add("JobCode", GetType(String))
        dtTable.Columns.Add("JobNumber", GetType(String))
        dtTable.Columns.Add("JobDescription", GetType(String))
        dtTable.Columns.Add("JobIsActive", GetType(Boolean))
        dtTable.Columns.Add("ContactID", GetType(Int64))
        dtTable.Columns.Add("AssetID", GetType(Int64))
        dtTable.Columns.Add("JobGuid", GetType(Guid))
        Return dtTable
    End Function

    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtTable As New DataTable("eaJob")
        dtTable.Columns.Add("JobID", GetType(Int64))
        Return dtTable
    End Function

    ''' <summary>
    ''' Reads at most one row and ignores any further rows. Returns Nothing when the command yields
    ''' none.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbJob
        Dim dbtJob As DbJob = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    dbtJob = New DbJob(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbtJob
    End Function

    ''' <summary>
    ''' Builds one object per row. An empty result gives an empty list, never Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbJob)
        Dim lstRecords As New List(Of DbJob)

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                Do While drReader.Read
                    lstRecords.Add(New DbJob(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    ''' <summary>
    ''' Where clauses are raw SQL fragments joined with AND, so values belong in aspParams and not
    ''' in the text. The caller owns the returned command and must dispose it.
    ''' </summary>
    Protected Shared Function CreateSelect(astrWhere As String(), _
                                   aspParams As SqlParameter(), _
                                   astrSort As String(), _
                                   scConnection As SqlConnection, _
                                   stTransaction As SqlTransaction) _
                                   As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        ' This column order defines the Ordinals constants. Adding or reordering a column here
        ' means updating Ordinals as well.
        strSQL = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive], [ContactID], [AssetID], [JobGuid], [JobRowVersion]" & vbNewLine _
               & "FROM [eaJob]"

        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            ' Example: {"[JobID] = @JobID", "[JobIsActive] = 1"} yields WHERE ([JobID] = @JobID)
            ' on one line and AND ([JobIsActive] = 1) on the next.
            strSQL &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            ' Sort terms are inserted exactly as written, separated by commas.
            strSQL &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
        End If

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand
    End Function

    ''' <summary>
    ''' The OUTPUT rows go into a table variable, and the final SELECT returns the generated JobID
    ''' and row version in the same round trip. The parameters are added without values, and
    ''' SetParamsInsert fills them by index.
    ''' </summary>
    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        strSQL = "DECLARE @Output TABLE([JobID] BIGINT, [JobRowVersion] VARBINARY(8));" & vbNewLine _
               & "INSERT INTO [eaJob] ([JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive], [ContactID], [AssetID], [JobGuid])" & vbNewLine _
               & "OUTPUT INSERTED.[JobID], INSERTED.[JobRowVersion] INTO @Output" & vbNewLine _
               & "VALUES (@JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive, @ContactID, @AssetID, @JobGuid);" & vbNewLine _
               & "SELECT * FROM @Output"

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@JobGuid", SqlDbType.UniqueIdentifier)

        Return scCommand
    End Function

    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        strSQL = "DECLARE @Output TABLE([JobRowVersion] VARBINARY(8));" & vbNewLine _
               & "UPDATE [eaJob]" & vbNewLine _
               & "SET [JobDate] = @JobDate, [JobCode] = @JobCode, [JobNumber] = @JobNumber, [JobDescription] = @JobDescription, [JobIsActive] = @JobIsActive, [ContactID] = @ContactID, [AssetID] = @AssetID, [JobGuid] = @JobGuid" & vbNewLine _
               & "OUTPUT INSERTED.[JobRowVersion] INTO @Output" & vbNewLine _
               & "WHERE [JobID] = @JobID;" & vbNewLine _
               & "SELECT * FROM @Output"

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@JobID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@JobGuid", SqlDbType.UniqueIdentifier)

        Return scCommand
    End Function

    ''' <summary>
    ''' Deletes at most one row, keyed by JobID, which SetParamsDelete supplies.
    ''' </summary>
    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        strSQL = "DELETE FROM [eaJob]" & vbNewLine _
               & "WHERE [JobID] = @JobID"

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@JobID", SqlDbType.BigInt)

        Return scCommand
    End Function

    ''' <summary>
    ''' Builds one MERGE from the flags, in clause order: insert when not matched by target, delete
    ''' when not matched by source, update when matched. Every caller here passes Nothing for
    ''' astrPartitionFields.
    ''' </summary>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, _
                             blnUpdate As Boolean, _
                             blnDelete As Boolean, _
                             astrPartitionFields As String(), _
                             scConnection As SqlConnection, _
                             stTransaction As SqlTransaction) _
                             As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        ' @Output collects one row per affected target row, including the $action text and the
        ' source record index.
        strSQL = "DECLARE @Output TABLE([JobID] BIGINT, [JobRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine _
               & "MERGE INTO [eaJob] AS d" & vbNewLine _
               & "USING [#Source] AS s" & vbNewLine _
               & "ON (d.[JobID] = s.[JobID])" & vbNewLine

        ' With no partition fields, rows are matched on JobID alone. A new record with JobID 0
        ' matches only if eaJob has a row with that ID.
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            strSQL &= "AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbNewLine
        End If

        If blnInsert Then
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            ' JobID is left out of the insert, so the server assigns it and the source JobID is
            ' ignored.
            strSQL &= "    THEN INSERT ([JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive], [ContactID], [AssetID], [JobGuid])" & vbNewLine
            strSQL &= "    VALUES (s.[JobDate], s.[JobCode], s.[JobNumber], s.[JobDescription], s.[JobIsActive], s.[ContactID], s.[AssetID], s.[JobGuid])" & vbNewLine
        End If

        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbNewLine
            Else
                ' Without partition fields, this clause covers the whole table: every eaJob row
                ' absent from #Source is deleted.
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If

            strSQL &= "    THEN DELETE" & vbNewLine
        End If

        If blnUpdate Then
            ' Each column counts as different unless both sides are non-null and equal, or both
            ' are null. Only rows with at least one difference are updated and appear in @Output.
            ' Both sides are forced to COLLATE DATABASE_DEFAULT so temp-table text, which takes
            ' tempdb's collation, can be compared with eaJob text. Under a case-insensitive
            ' default, a change of case alone counts as equal and is not written.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[JobDate] IS NOT NULL AND s.[JobDate] IS NOT NULL AND d.[JobDate] = s.[JobDate]) OR (d.[JobDate] IS NULL AND s.[JobDate] IS NULL))) OR (NOT ((d.[JobCode] IS NOT NULL AND s.[JobCode] IS NOT NULL AND d.[JobCode] COLLATE DATABASE_DEFAULT = s.[JobCode] COLLATE DATABASE_DEFAULT) OR (d.[JobCode] IS NULL AND s.[JobCode] IS NULL))) OR (NOT ((d.[JobNumber] IS NOT NULL AND s.[JobNumber] IS NOT NULL AND d.[JobNumber] COLLATE DATABASE_DEFAULT = s.[JobNumber] COLLATE DATABASE_DEFAULT) OR (d.[JobNumber] IS NULL AND s.[JobNumber] IS NULL))) OR (NOT ((d.[JobDescription] IS NOT NULL AND s.[JobDescription] IS NOT NULL AND d.[JobDescription] COLLATE DATABASE_DEFAULT = s.[JobDescription] COLLATE DATABASE_DEFAULT) OR (d.[JobDescription] IS NULL AND s.[JobDescription] IS NULL))) OR (NOT ((d.[JobIsActive] IS NOT NULL AND s.[JobIsActive] IS NOT NULL AND d.[JobIsActive] = s.[JobIsActive]) OR (d.[JobIsActive] IS NULL AND s.[JobIsActive] IS NULL))) OR (NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))) OR (NOT ((d.[AssetID] IS NOT NULL AND s.[AssetID] IS NOT NULL AND d.[AssetID] = s.[AssetID]) OR (d.[AssetID] IS NULL AND s.[AssetID] IS NULL))) OR (NOT ((d.[JobGuid] IS NOT NULL AND s.[JobGuid] IS NOT NULL AND d.[JobGuid] = s.[JobGuid]) OR (d.[JobGuid] IS NULL AND s.[JobGuid] IS NULL))))" & vbNewLine
            strSQL &= "    THEN UPDATE SET d.[JobDate] = s.[JobDate], d.[JobCode] = s.[JobCode], d.[JobNumber] = s.[JobNumber], d.[JobDescription] = s.[JobDescription], d.[JobIsActive] = s.[JobIsActive], d.[ContactID] = s.[ContactID], d.[AssetID] = s.[AssetID], d.[JobGuid] = s.[JobGuid]" & vbNewLine
        End If

        ' For deleted rows, the INSERTED columns and s.[__RecordIndex__] come back NULL.
        strSQL &= "OUTPUT INSERTED.[JobID], INSERTED.[JobRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        strSQL &= "SELECT * FROM @Output"

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction) With _
                        {.CommandTimeout = SQLTIMEOUT}

        Return scCommand
    End Function

    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String
        Dim scCommand As SqlCommand

        ' Removes every eaJob row whose JobID appears in #Source.
        strSQL = "DELETE d" & vbNewLine _
               & "FROM [eaJob] d" & vbNewLine _
               & "INNER JOIN [#Source] s ON d.[JobID] = s.[JobID]"

        scCommand = New SqlCommand(strSQL, scConnection, stTransaction) With _
                        {.CommandTimeout = SQLTIMEOUT}

        Return scCommand
    End Function
#End Region
#End Region

#Region " Events "
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

    Public Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' Column positions in the SELECT list built by CreateSelect. The private constructor stops
    ''' instances from being created.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const JobID As Int32 = 0
        Public Const JobDate As Int32 = 1
        Public Const JobCode As Int32 = 2
        Public Const JobNumber As Int32 = 3
        Public Const JobDescription As Int32 = 4
        Public Const JobIsActive As Int32 = 5
        Public Const ContactID As Int32 = 6
        Public Const AssetID As Int32 = 7
        Public Const JobGuid As Int32 = 8
        Public Const JobRowVersion As Int32 = 9

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Total is set only in the constructor, so changing the other fields afterwards does not
    ''' update it.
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

#Region " Asynchronous Methods "

    ''' <summary>
    ''' Same query as LoadAll, with the reader awaited.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbJob))
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    Public Shared Async Function LoadByIDAsync(lngJobID As Int64, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbJob)
        Using scCommand As SqlCommand = CreateSelect({"[JobID] = @JobID"}, {CreateParam("@JobID", SqlDbType.BigInt, lngJobID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Follows the same insert, update or no-op choice as Save, and has the same outcome when no
    ''' row matches on update.
    ''' </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            JobID = CLng(drReader(0))
                            JobRowVersion = GetRowVersion(DirectCast(drReader(1), Byte()))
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
                JobRowVersion = GetRowVersion(DirectCast(Await scCommand.ExecuteScalarAsync(), Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync
            End Using
        End If
    End Function

    ''' <summary>
    ''' Applies the same new-or-dirty filter as Save and merges without delete.
    ''' </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim llstRecords As New LinkedList(Of DbJob)
        For Each dbtRecord As DbJob In lstRecords
            If dbtRecord.m_blnIsNew OrElse dbtRecord.m_blnIsDirty Then llstRecords.AddLast(dbtRecord)
        Next
        Return Await BulkMergeAsync(llstRecords.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Same whole-table effect as Sync: rows absent from the list are deleted.
    ''' </summary>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbJob), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

#End Region

#Region " Bulk Asynchronous Methods "

    ''' <summary>
    ''' Table creation and the merge are awaited. The upload and the DROP use the same synchronous
    ''' helpers as BulkMerge, so they block the calling thread. Flags are cleared only after the
    ''' merge completes.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(atRecords As DbJob(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim objChanges As Changes
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                objChanges = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        For Each dbtRecord As DbJob In atRecords
            dbtRecord.m_blnIsNew = False
            dbtRecord.m_blnIsDirty = False
        Next

        Return objChanges
    End Function

    ''' <summary>
    ''' Mirrors BulkDelete. The CREATE and the DELETE are awaited, while the bulk copy and the DROP
    ''' run synchronously.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(atRecords As DbJob(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        Dim intResult As Integer
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using dtParams As DataTable = CreateBulkDeleteTable()
                For Each dbtRecord As DbJob In atRecords
                    Dim drRow As DataRow = dtParams.NewRow
                    dbtRecord.SetRowDelete(drRow)
                    dtParams.Rows.Add(drRow)
                Next

                Using sbc As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbc.DestinationTableName = "#Source"
                    For Each ocColumn As DataColumn In dtParams.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(ocColumn.ColumnName, ocColumn.ColumnName))
                    Next
                    sbc.WriteToServer(dtParams)
                End Using

            End Using
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intResult = Await scCommand.ExecuteNonQueryAsync
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        Return intResult
    End Function

    Private Shared Async Function ProcessMergeAsync(atRecords As DbJob(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                While Await drReader.ReadAsync()
                    If Not drReader.IsDBNull(3) Then
                        With atRecords(CInt(drReader(3)))
                            .JobID = CLng(drReader(0))
                            .JobRowVersion = GetRowVersion(DirectCast(drReader(1), Byte()))
                        End With
                    End If

                    Select Case CStr(drReader(2)).ToLowerInvariant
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
    ''' This SQL must stay identical to CreateMergeSourceTempTable, since both feed the same upload
    ''' and merge code.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([JobID] BIGINT, [JobDate] DATETIME, [JobCode] NVARCHAR(MAX), [JobNumber] NVARCHAR(MAX), [JobDescription] NVARCHAR(MAX), [JobIsActive] BIT, [ContactID] BIGINT, [AssetID] BIGINT, [JobGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ([JobID] BIGINT)"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

#End Region

#Region " Fetch Methods "

    ''' <summary>
    ''' Awaits the reader and loads at most the first row, returning Nothing when there is none.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbJob)
        Dim dbtJob As DbJob = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    dbtJob = New DbJob(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbtJob
    End Function

    ''' <summary>
    ''' Awaits each read and returns an empty list when there are no rows.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbJob))
        Dim lstRecords As New List(Of DbJob)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                Do While Await drReader.ReadAsync
                    lstRecords.Add(New DbJob(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#End Region

    ''' <summary>
    ''' There is no ORDER BY, so if several rows share the Guid, the object is built from whichever
    ''' row the server returns first.
    ''' </summary>
    Public Shared Function LoadByGuid(gidDbJobGuid As Guid, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbJob
        Using scCommand As SqlCommand = CreateSelect({"[JobGuid] = @JobGuid"}, {CreateParam("@JobGuid", SqlDbType.UniqueIdentifier, gidDbJobGuid)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Maps JobGuid to JobID for every row in eaJob. A repeated Guid overwrites the earlier entry
    ''' instead of throwing. A NULL JobGuid makes DirectCast throw. This command keeps the
    ''' provider's default timeout instead of SQLTIMEOUT.
    ''' </summary>
    Public Shared Function GetDeviceToServerTranslationByGuid(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Dictionary(Of Guid, Int64)
        Dim lstTranslations As New Dictionary(Of Guid, Int64)
        Dim strSQL As String

        strSQL = "SELECT [JobID], [JobGuid]" & vbNewLine _
               & "FROM [eaJob]"
        Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
            Using drReader As SqlDataReader = scCommand.ExecuteReader
                Try
                    While drReader.Read
                        lstTranslations(DirectCast(drReader(1), Guid)) = CLng(drReader(0))
                    End While
                Finally
                    drReader.Close()
                End Try
            End Using
        End Using

        Return lstTranslations
    End Function

End Class
