' Maps rows of the [jJobs] SQL Server table to change-tracked objects and back, one row at a time
' or as whole lists. The protected constructor turns reader rows into objects, reading columns in
' the order CreateSelect lists them. A single save builds an INSERT or UPDATE, fills its
' parameters with the SetParams methods, and reads the server's JobID and JobRowVersion back. List
' saves, syncs and deletes share one shape: create a [#Source] temp table on the connection,
' bulk-copy rows built by SetRowMerge or SetRowDelete into it, run a MERGE or joined DELETE
' against it, then drop it. The m_blnIsNew and m_blnIsDirty flags choose which statement a save
' runs, and the Async methods follow the same paths with awaited calls.
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Each instance stands for one job row; PropertyChanged fires on any real value change, so bound
''' views can refresh.
''' </summary>
Public Class DbJJob
    Implements INotifyPropertyChanged

#Region " JSON Changes "

    ''' <summary>
    ''' Raised by each property setter, only when the new value differs from the stored one, with
    ''' the property's name as the argument.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' Passed to SqlCommand.CommandTimeout, which counts seconds, for each command built here
    ''' except the one in GetDeviceToServerTranslationByGuid, which keeps the command's default.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000


    ''' <summary>
    ''' Database key; for a new object it stays at its default 0 until Save or a merge writes back
    ''' the identity the server assigned.
    ''' </summary>
    Private m_lngJobID As Long
    Private m_strJobNumber As String
    Private m_dJobDate As Date
    Private m_blnJobIsActive As Boolean
    Private m_strJobDescription As String
    Private m_lngCompanyID As Long
    ''' <summary>
    ''' Nullable because the column allows NULL; Nothing is sent to the server as DBNull.Value and
    ''' is read back from a DBNull column.
    ''' </summary>
    Private m_lngContactID As Long?
    Private m_gJobGuid As Guid
    ''' <summary>
    ''' Server row version, turned into a number by GetRowVersion; it is Nothing until the object
    ''' has been loaded or saved, or when the column was NULL.
    ''' </summary>
    Private m_lngJobRowVersion As ULong?

    ''' <summary>
    ''' True only for objects made with the public constructor; it makes Save insert instead of
    ''' update and stops Delete from sending a statement for a row the server never had.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by each setter except JobID's whenever a value really changes; Save issues an UPDATE
    ''' only when it is True, and each successful save clears it.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    ''' <summary>
    ''' Setting the key raises PropertyChanged but does not set the dirty flag, so an ID change
    ''' alone does not make Save send an update.
    ''' </summary>
    Public Property JobID As Long
        Get
            Return m_lngJobID
        End Get
        Set(ByVal Value As Long)
            ' Object.Equals compares the boxed values, so assigning the same number changes
            ' nothing and raises no event.
            If Not Object.Equals(m_lngJobID, Value) Then
                m_lngJobID = Value
                RaisePropertyChanged("JobID")
            End If
        End Set
    End Property
    Public Property JobNumber As String
        Get
            Return m_strJobNumber
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strJobNumber, Value) Then
                m_strJobNumber = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobNumber")
            End If
        End Set
    End Property
    Public Property JobDate As Date
        Get
            Return m_dJobDate
        End Get
        Set(ByVal Value As Date)
            If Not Object.Equals(m_dJobDate, Value) Then
                m_dJobDate = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobDate")
            End If
        End Set
    End Property
    Public Property JobIsActive As Boolean
        Get
            Return m_blnJobIsActive
        End Get
        Set(ByVal Value As Boolean)
            If Not Object.Equals(m_blnJobIsActive, Value) Then
                m_blnJobIsActive = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobIsActive")
            End If
        End Set
    End Property
    Public Property JobDescription As String
        Get
            Return m_strJobDescription
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strJobDescription, Value) Then
                m_strJobDescription = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobDescription")
            End If
        End Set
    End Property
    Public Property CompanyID As Long
        Get
            Return m_lngCompanyID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngCompanyID, Value) Then
                m_lngCompanyID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("CompanyID")
            End If
        End Set
    End Property
    Public Property ContactID As Long?
        Get
            Return m_lngContactID
        End Get
        Set(ByVal Value As Long?)
            ' Object.Equals treats two empty nullables as equal, so clearing an already empty
            ' ContactID raises no event and leaves the dirty flag alone.
            If Not Object.Equals(m_lngContactID, Value) Then
                m_lngContactID = Value
                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property
    Public Property JobGuid As Guid
        Get
            Return m_gJobGuid
        End Get
        Set(ByVal Value As Guid)
            If Not Object.Equals(m_gJobGuid, Value) Then
                m_gJobGuid = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobGuid")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The setter is private, so the value only comes from server results in Save, SaveAsync and
    ''' the merge processing; because setting it marks the object dirty, those callers clear
    ''' m_blnIsDirty afterwards.
    ''' </summary>
    Public Property JobRowVersion As ULong?
        Get
            Return m_lngJobRowVersion
        End Get
        Private Set(ByVal Value As ULong?)
            If Not Object.Equals(m_lngJobRowVersion, Value) Then
                m_lngJobRowVersion = Value
                m_blnIsDirty = True
                RaisePropertyChanged("JobRowVersion")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Objects made here count as new, so their first Save inserts them.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Reads the row the caller has already positioned the reader on; the item indexes follow the
    ''' column order of CreateSelect (the same numbers as Ordinals), so any change to that SELECT
    ''' list must be mirrored here. Fields are set directly, so no events fire and the object is
    ''' neither new nor dirty.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        m_lngJobID = drReader.Item(0)
        m_strJobNumber = drReader.Item(1)
        m_dJobDate = drReader.Item(2)
        m_blnJobIsActive = drReader.Item(3)
        m_strJobDescription = drReader.Item(4)
        m_lngCompanyID = drReader.Item(5)
        ' A NULL contact becomes Nothing instead of failing the conversion to Long.
        m_lngContactID = If(drReader.IsDBNull(6), Nothing, New Long?(drReader.Item(6)))
        m_gJobGuid = CType(drReader.Item(7), Guid)
        ' A NULL version stays Nothing; otherwise its 8 bytes become a number through
        ' GetRowVersion.
        m_lngJobRowVersion = If(drReader.IsDBNull(8), Nothing, New ULong?(GetRowVersion(drReader.Item(8))))

    End Sub

    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters.Item(0).Value = m_strJobNumber
        scCommand.Parameters.Item(1).Value = m_dJobDate
        scCommand.Parameters.Item(2).Value = m_blnJobIsActive
        scCommand.Parameters.Item(3).Value = m_strJobDescription
        scCommand.Parameters.Item(4).Value = m_lngCompanyID
        ' Both branches are Object so the If operator can mix a boxed number with DBNull.Value; an
        ' empty ContactID is stored as SQL NULL.
        scCommand.Parameters.Item(5).Value = If(m_lngContactID.HasValue, CType(m_lngContactID, Object), DBNull.Value)
        scCommand.Parameters.Item(6).Value = m_gJobGuid
    End Sub

    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        scCommand.Parameters.Item(0).Value = m_lngJobID
        scCommand.Parameters.Item(1).Value = m_strJobNumber
        scCommand.Parameters.Item(2).Value = m_dJobDate
        scCommand.Parameters.Item(3).Value = m_blnJobIsActive
        scCommand.Parameters.Item(4).Value = m_strJobDescription
        scCommand.Parameters.Item(5).Value = m_lngCompanyID
        scCommand.Parameters.Item(6).Value = If(m_lngContactID.HasValue, CType(m_lngContactID, Object), DBNull.Value)
        scCommand.Parameters.Item(7).Value = m_gJobGuid
    End Sub

    ''' <summary>
    ''' Only the key is needed for the WHERE clause of CreateDelete.
    ''' </summary>
    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters.Item(0).Value = m_lngJobID
    End Sub

    ''' <summary>
    ''' Column positions follow CreateBulkMergeTable; JobID is included, unlike in the insert,
    ''' because the MERGE matches on it, and a new object still carries 0 here.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        drRow.Item(0) = m_lngJobID
        drRow.Item(1) = m_strJobNumber
        drRow.Item(2) = m_dJobDate
        drRow.Item(3) = m_blnJobIsActive
        drRow.Item(4) = m_strJobDescription
        drRow.Item(5) = m_lngCompanyID
        drRow.Item(6) = If(m_lngContactID.HasValue, CType(m_lngContactID, Object), DBNull.Value)
        drRow.Item(7) = m_gJobGuid
    End Sub

    ''' <summary>
    ''' Fills the single JobID column built by CreateBulkDeleteTable.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        drRow.Item(0) = m_lngJobID
    End Sub

    ''' <summary>
    ''' Converts the 8-byte VARBINARY row version, which arrives most significant byte first, into a
    ''' number. The array is reversed in place, so the caller's array is changed, and BitConverter
    ''' then reads it least significant byte first on little-endian machines. Example: 00 00 00 00
    ''' 00 00 07 D1 reversed to D1 07 00 00 00 00 00 00 reads as 0x07D1 = 2001.
    ''' </summary>
    Private Shared Function GetRowVersion(ByVal abytInput As Byte()) As ULong
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

    ''' <summary>
    ''' Selects every row with no filter or sort, so the list comes back in whatever order the
    ''' server returns.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbJJob)

        Using scCommand As SqlCommand = CreateSelect(Nothing, _
                Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this JobID.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngJobID As Long, ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As DbJJob

        Using scCommand As SqlCommand = CreateSelect(New String() {"[JobID] = @JobID"}, _
                New SqlParameter() {CreateParam("@JobID", SqlDbType.BigInt, lngJobID)}, _
                Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' New objects are inserted and get their server JobID and row version back; existing objects
    ''' are updated only when dirty, and otherwise nothing is sent. The flags are cleared after the
    ''' results are read, because setting JobID and JobRowVersion through their properties raises
    ''' PropertyChanged and marks the object dirty again.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing)

        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = scCommand.ExecuteReader
                    Try
                        ' The INSERT's OUTPUT goes into a table variable that the final SELECT
                        ' returns, so one row with the new key and version is expected here.
                        If drReader.Read Then
                            JobID = drReader.Item(0)
                            JobRowVersion = GetRowVersion(drReader.Item(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                ' If ExecuteReader or the read throws, these lines are skipped and the object
                ' stays new, so a later Save inserts again.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalar returns the first column of the first row of SELECT * FROM
                ' @Output, which is the new row version. If no row has m_lngJobID, @Output is
                ' empty, ExecuteScalar returns Nothing and GetRowVersion throws on it before the
                ' flags are cleared.
                JobRowVersion = GetRowVersion(CType(scCommand.ExecuteScalar, Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only loaded or saved objects send a DELETE; a new object is left alone. The flags are not
    ''' changed here.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing)

        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Call scCommand.ExecuteNonQuery
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Sends only new or dirty items to a merge that inserts and updates but never deletes; clean
    ''' items are not uploaded at all. Returns the counts built by ProcessMerge.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        Dim liTarget As New LinkedList(Of DbJJob)
        For Each item In lstRecords
            If item.m_blnIsNew OrElse item.m_blnIsDirty Then
                liTarget.AddLast(item)
            End If
        Next

        ' The filtered array is what the merge's record indexes point into, not lstRecords; the
        ' objects themselves are the same instances, so their new keys still reach the caller.
        Return BulkMerge(liTarget.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Uploads every item and also runs the delete branch; since no partition fields are passed,
    ''' any row in [jJobs] whose JobID is not in lstRecords is deleted. Example: the table holds
    ''' JobIDs 1, 2 and 3, and the list holds job 1 plus a new object with JobID 0; job 1 is
    ''' compared for update, the new object is inserted, and jobs 2 and 3 are deleted, giving
    ''' Inserted 1, Deleted 2 and Updated 0 or 1.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Deletes by JobID in one statement, whatever the objects' flags are; it returns the number of
    ''' rows the server removed, so items missing from the table are simply not counted.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer

        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Creates [#Source], uploads the records, runs the MERGE and drops the table in Finally, even
    ''' when the upload or the merge fails. All records' flags are cleared only after that succeeds.
    ''' The return value is set by assigning to the function name inside the Using block.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords As DbJJob(), ByVal blnInsert As Boolean, _
            ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As Changes

        ' Created outside the Try: if this step fails, there is no table to drop.
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' Perform the Merge
                BulkMerge = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            ' Dropping here keeps the next bulk call on this connection from failing on an already
            ' existing [#Source].
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Every uploaded record is treated as saved, including those the MERGE left alone because
        ' no column differed.
        For Each record In atRecords
            record.m_blnIsNew = False
            record.m_blnIsDirty = False
        Next
    End Function

    ''' <summary>
    ''' Same temp-table cycle as BulkMerge, but [#Source] holds only JobIDs and the statement is a
    ''' joined DELETE. The records' flags are not touched.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords As DbJJob(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Dim drRow As DataRow
            ' The DataTable's column names must match those of [#Source], since the bulk copy maps
            ' columns by name.
            Using dtTemp As DataTable = CreateBulkDeleteTable()
                For Each record In atRecords
                    drRow = dtTemp.NewRow
                    record.SetRowDelete(drRow)
                    dtTemp.Rows.Add(drRow)
                Next
                ' Load Data Into Server Using Bulk Copy
                Using sbcTemp As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    ' A name starting with # refers to the session's temp table, so the bulk copy
                    ' must use the same connection and transaction that created it.
                    sbcTemp.DestinationTableName = "#Source"
                    ' Maps each DataTable column to the same-named column of [#Source].
                    For Each scColumn As DataColumn In dtTemp.Columns
                        sbcTemp.ColumnMappings.Add(New SqlBulkCopyColumnMapping(scColumn.ColumnName, scColumn.ColumnName))
                    Next
                    sbcTemp.WriteToServer(dtTemp)
                End Using
            End Using

            Using scMerge As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' ExecuteNonQuery gives the number of rows deleted from [jJobs]; the Finally block
                ' still drops [#Source] after this Return.
                Return scMerge.ExecuteNonQuery
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    Private Shared Function ProcessMerge(ByVal atRecords As DbJJob(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        ' Perform the Merge
        Using drChanges As SqlDataReader = scMerge.ExecuteReader
            Try
                Do While drChanges.Read
                    ' For a delete, s.[__RecordIndex__] is NULL because the target row had no
                    ' source row, and the INSERTED columns are NULL too, so nothing is written
                    ' back.
                    If Not drChanges.IsDBNull(3) Then
                        ' The index is the IDENTITY value that [#Source] gave the row; it starts
                        ' at 0 and rises by 1 in upload order, and is used as the position in
                        ' atRecords. Example: the third record uploaded got index 2, so
                        ' atRecords(2) receives its JobID.
                        With atRecords(CType(drChanges.Item(3), Integer))
                            .JobID = drChanges.Item(0)
                            .JobRowVersion = GetRowVersion(drChanges.Item(1))
                        End With
                    End If

                    ' $action yields INSERT, UPDATE or DELETE; lower-casing makes the match
                    ' independent of case, and any other text is not counted.
                    Select Case CType(drChanges.Item(2), String).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                Loop
            Finally
                drChanges.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Builds one DataTable row per record in array order and bulk-copies them into [#Source]; the
    ''' identity column numbers rows in that order, which ProcessMerge relies on.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbJJob(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim drRow As DataRow
        ' Create a temporary table which will hold the objects to merge
        Using dtTemp As DataTable = CreateBulkMergeTable()
            For Each Record In atRecords
                drRow = dtTemp.NewRow
                Record.SetRowMerge(drRow)
                dtTemp.Rows.Add(drRow)
            Next

            ' Load Data Into Server Using Bulk Copy
            Using sbcTemp As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbcTemp.DestinationTableName = "#Source"
                ' Columns are mapped by name, so the [__RecordIndex__] identity column of
                ' [#Source], which the DataTable lacks, is filled by the server.
                For Each scColumn As DataColumn In dtTemp.Columns
                    sbcTemp.ColumnMappings.Add(New SqlBulkCopyColumnMapping(scColumn.ColumnName, scColumn.ColumnName))
                Next
                sbcTemp.WriteToServer(dtTemp)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Columns mirror CreateBulkMergeTable plus [__RecordIndex__], an IDENTITY that starts at 0 and
    ''' steps by 1. The text columns are VARCHAR(MAX), so strings of any length upload.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Const strCREATE_TEMP_TABLE As String = "CREATE TABLE [#Source] ([JobID] BIGINT, [JobNumber] VARCHAR(MAX), [JobDate] DATETIME, [JobIsActive] BIT, [JobDescription] VARCHAR(MAX), [CompanyID] BIGINT, [ContactID] BIGINT, [JobGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' Create table to upload items
        Using scCreate As New SqlCommand(strCREATE_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Only the key is needed for the joined DELETE.
        Const strCREATE_TEMP_TABLE As String = "CREATE TABLE [#Source] ([JobID] BIGINT)"

        ' Create table to upload items
        Using scCreate As New SqlCommand(strCREATE_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Shared by the merge and delete paths, since both use the name [#Source].
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Const strDROP_TEMP_TABLE As String = "DROP TABLE [#Source]"

        ' Drop the temp table
        Using scCreate As New SqlCommand(strDROP_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names and .NET types must line up with [#Source] from CreateMergeSourceTempTable, and
    ''' positions with SetRowMerge. The DataTable's name does not steer the bulk copy, which writes
    ''' to DestinationTableName.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtTemp As DataTable

        dtTemp = New DataTable("jJobs")

        dtTemp.Columns.Add("JobID", GetType(Long))
        dtTemp.Columns.Add("JobNumber", GetType(String))
        dtTemp.Columns.Add("JobDate", GetType(Date))
        dtTemp.Columns.Add("JobIsActive", GetType(Boolean))
        dtTemp.Columns.Add("JobDescription", GetType(String))
        dtTemp.Columns.Add("CompanyID", GetType(Long))
        ' Typed Long, but the column still accepts DBNull.Value, which SetRowMerge stores for an
        ' empty ContactID.
        dtTemp.Columns.Add("ContactID", GetType(Long))
        dtTemp.Columns.Add("JobGuid", GetType(Guid))

        Return dtTemp
    End Function

    ''' <summary>
    ''' Matches the one column of the delete version of [#Source].
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtTemp As DataTable

        dtTemp = New DataTable("jJobs")

        dtTemp.Columns.Add("JobID", GetType(Long))

        Return dtTemp
    End Function

    ''' <summary>
    ''' Reads at most one row; any further rows from the command are ignored.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbJJob
        ' Load the first record returned by the command, 
        ' or return null if there are no records returned
        Dim dbjRecord As DbJJob = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    dbjRecord = New DbJJob(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbjRecord
    End Function

    ''' <summary>
    ''' Builds one object per row, in the order the reader returns them; an empty result gives an
    ''' empty list, never Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbJJob)
        ' Load all results from the command
        Dim lstRecords As New List(Of DbJJob)

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                Do While drReader.Read
                    lstRecords.Add(New DbJJob(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

    ''' <summary>
    ''' Assigning to the function name sets the return value; the parameter type is fixed by sdtType
    ''' rather than inferred from objValue.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        CreateParam = New SqlParameter(strName, sdtType)
        CreateParam.Value = objValue
    End Function

    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSelect As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID], [ContactID], [JobGuid], [JobRowVersion]" & vbCrLf & _
                "FROM [jJobs]"
        ' Nothing and an empty array both mean no filter; the same holds for sorting and for
        ' parameters below.
        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then
            strSelect += vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If
        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then
            strSelect += vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        CreateSelect = New SqlCommand(strSelect, scConnection, stTransaction)
        CreateSelect.CommandTimeout = SQLTIMEOUT
        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then
            CreateSelect.Parameters.AddRange(aspParams)
        End If
    End Function

    ''' <summary>
    ''' The OUTPUT clause sends the server-assigned JobID and JobRowVersion into a table variable
    ''' that the final SELECT returns, and Save reads it as one row. Parameters are declared here
    ''' without values; SetParamsInsert fills them by position.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strInsert As String = "DECLARE @Output TABLE([JobID] BIGINT, [JobRowVersion] VARBINARY(8));" & vbCrLf & _
                "INSERT INTO [jJobs] ([JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID], [ContactID], [JobGuid])" & vbCrLf & _
                "OUTPUT INSERTED.[JobID], INSERTED.[JobRowVersion] INTO @Output" & vbCrLf & _
                "VALUES (@JobNumber, @JobDate, @JobIsActive, @JobDescription, @CompanyID, @ContactID, @JobGuid);" & vbCrLf & _
                "SELECT * FROM @Output"

        CreateInsert = New SqlCommand(strInsert, scConnection, stTransaction)
        CreateInsert.CommandTimeout = SQLTIMEOUT
        With CreateInsert.Parameters
            ' VarChar without a size lets ADO.NET size the parameter from the value it is given.
            .Add("@JobNumber", SqlDbType.VarChar)
            .Add("@JobDate", SqlDbType.DateTime)
            .Add("@JobIsActive", SqlDbType.Bit)
            .Add("@JobDescription", SqlDbType.VarChar)
            .Add("@CompanyID", SqlDbType.BigInt)
            .Add("@ContactID", SqlDbType.BigInt)
            .Add("@JobGuid", SqlDbType.UniqueIdentifier)
        End With
    End Function

    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strUpdate As String = "DECLARE @Output TABLE([JobRowVersion] VARBINARY(8));" & vbCrLf & _
                "UPDATE [jJobs]" & vbCrLf & _
                "SET [JobNumber] = @JobNumber, [JobDate] = @JobDate, [JobIsActive] = @JobIsActive, [JobDescription] = @JobDescription, [CompanyID] = @CompanyID, [ContactID] = @ContactID, [JobGuid] = @JobGuid" & vbCrLf & _
                "OUTPUT INSERTED.[JobRowVersion] INTO @Output" & vbCrLf & _
                "WHERE [JobID] = @JobID;" & vbCrLf & _
                "SELECT * FROM @Output"

        CreateUpdate = New SqlCommand(strUpdate, scConnection, stTransaction)
        CreateUpdate.CommandTimeout = SQLTIMEOUT
        With CreateUpdate.Parameters
            .Add("@JobID", SqlDbType.BigInt)
            .Add("@JobNumber", SqlDbType.VarChar)
            .Add("@JobDate", SqlDbType.DateTime)
            .Add("@JobIsActive", SqlDbType.Bit)
            .Add("@JobDescription", SqlDbType.VarChar)
            .Add("@CompanyID", SqlDbType.BigInt)
            .Add("@ContactID", SqlDbType.BigInt)
            .Add("@JobGuid", SqlDbType.UniqueIdentifier)
        End With
    End Function

    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strDelete As String = "DELETE FROM [jJobs]" & vbCrLf & _
                "WHERE [JobID] = @JobID"

        CreateDelete = New SqlCommand(strDelete, scConnection, stTransaction)
        CreateDelete.CommandTimeout = SQLTIMEOUT
        With CreateDelete.Parameters
            .Add("@JobID", SqlDbType.BigInt)
        End With
    End Function

    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), _
            ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strMerge As String = "DECLARE @Output TABLE([JobID] BIGINT, [JobRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
                "MERGE INTO [jJobs] AS d" & vbCrLf & _
                "USING [#Source] AS s" & vbCrLf & _
                "ON (d.[JobID] = s.[JobID])" & vbCrLf

        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Example: the partition field CompanyID adds AND (d.[CompanyID] = s.[CompanyID]) to
            ' the ON clause.
            strMerge += "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) _
                    "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf
        End If

        ' Source rows whose JobID has no match, such as new objects carrying 0, are inserted;
        ' JobID is not in the column list, so the server assigns it.
        If blnInsert Then
            strMerge += "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strMerge += "    THEN INSERT ([JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID], [ContactID], [JobGuid])" & vbCrLf
            strMerge += "    VALUES (s.[JobNumber], s.[JobDate], s.[JobIsActive], s.[JobDescription], s.[CompanyID], s.[ContactID], s.[JobGuid])" & vbCrLf
        End If

        ' Target rows with no matching source row are deleted; with partition fields, only target
        ' rows whose fields equal @ parameters named after each field are deleted.
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                strMerge += "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) _
                        "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf
            Else
                strMerge += "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strMerge += "    THEN DELETE" & vbCrLf
        End If

        ' Matched rows are updated only when at least one column differs.
        If blnUpdate Then
            ' Each test counts two NULLs as equal and a NULL against a value as different, which
            ' plain = would not do. Text compares under DATABASE_DEFAULT so that temp-table and
            ' table collations do not clash. Matched rows with no difference produce no OUTPUT
            ' row, so they are not counted and their objects keep the old row version.
            strMerge += "WHEN MATCHED AND ((NOT ((d.[JobNumber] IS NOT NULL AND s.[JobNumber] IS NOT NULL AND d.[JobNumber] COLLATE DATABASE_DEFAULT = s.[JobNumber] COLLATE DATABASE_DEFAULT) OR (d.[JobNumber] IS NULL AND s.[JobNumber] IS NULL))) OR (NOT ((d.[JobDate] IS NOT NULL AND s.[JobDate] IS NOT NULL AND d.[JobDate] = s.[JobDate]) OR (d.[JobDate] IS NULL AND s.[JobDate] IS NULL))) OR (NOT ((d.[JobIsActive] IS NOT NULL AND s.[JobIsActive] IS NOT NULL AND d.[JobIsActive] = s.[JobIsActive]) OR (d.[JobIsActive] IS NULL AND s.[JobIsActive] IS NULL))) OR (NOT ((d.[JobDescription] IS NOT NULL AND s.[JobDescription] IS NOT NULL AND d.[JobDescription] COLLATE DATABASE_DEFAULT = s.[JobDescription] COLLATE DATABASE_DEFAULT) OR (d.[JobDescription] IS NULL AND s.[JobDescription] IS NULL))) OR (NOT ((d.[CompanyID] IS NOT NULL AND s.[CompanyID] IS NOT NULL AND d.[CompanyID] = s.[CompanyID]) OR (d.[CompanyID] IS NULL AND s.[CompanyID] IS NULL))) OR (NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))) OR (NOT ((d.[JobGuid] IS NOT NULL AND s.[JobGuid] IS NOT NULL AND d.[JobGuid] = s.[JobGuid]) OR (d.[JobGuid] IS NULL AND s.[JobGuid] IS NULL))))" & vbCrLf
            strMerge += "    THEN UPDATE SET d.[JobNumber] = s.[JobNumber], d.[JobDate] = s.[JobDate], d.[JobIsActive] = s.[JobIsActive], d.[JobDescription] = s.[JobDescription], d.[CompanyID] = s.[CompanyID], d.[ContactID] = s.[ContactID], d.[JobGuid] = s.[JobGuid]" & vbCrLf
        End If

        ' For deleted rows, INSERTED.* and s.[__RecordIndex__] come back NULL, which ProcessMerge
        ' checks.
        strMerge += "OUTPUT INSERTED.[JobID], INSERTED.[JobRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf

        strMerge += "SELECT * FROM @Output"

        CreateBulkMerge = New SqlCommand(strMerge, scConnection, stTransaction)
        CreateBulkMerge.CommandTimeout = SQLTIMEOUT
    End Function

    ''' <summary>
    ''' Removes each [jJobs] row whose JobID appears in [#Source]; a duplicated ID in the source
    ''' still deletes its row only once.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strMerge As String = "DELETE d" & vbCrLf & _
               "FROM [jJobs] d" & vbCrLf & _
               "INNER JOIN [#Source] s ON d.[JobID] = s.[JobID]"

        CreateBulkDelete = New SqlCommand(strMerge, scConnection, stTransaction)
        CreateBulkDelete.CommandTimeout = SQLTIMEOUT
    End Function

    ''' <summary>
    ''' Counts returned by the bulk merge; Total is fixed at construction as the sum of the other
    ''' three.
    ''' </summary>
    Public Structure Changes
        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            Me.Total = intInserted + intUpdated + intDeleted
            Me.Inserted = intInserted
            Me.Updated = intUpdated
            Me.Deleted = intDeleted
        End Sub

        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer
    End Structure

#End Region

    ''' <summary>
    ''' Held only on the object: no SQL statement, parameter or row built here includes it, and the
    ''' save flags ignore it.
    ''' </summary>
    Public Property IsReadytoUpload As Boolean = False

#Region " Added Methods (DO NOT CHANGE) "

    ''' <summary>
    ''' Returns the first row the server yields with this JobGuid, or Nothing; when several rows
    ''' share the Guid, which one comes back is not fixed, since no ORDER BY is given.
    ''' </summary>
    Public Shared Function LoadByGuid(gidDbJobGuid As Guid, ByVal scConnection As SqlConnection,
                Optional ByVal stTransaction As SqlTransaction = Nothing) As DbJJob

        Using scCommand As SqlCommand = CreateSelect(New String() {"[JobGuid] = @JobGuid"},
                New SqlParameter() {CreateParam("@JobGuid", SqlDbType.UniqueIdentifier, gidDbJobGuid)},
                Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads the JobID (PK) and JobGuid of every job in the remote database. 
    ''' Returns a dictionary to translate the JobGuid found on the device, to the JobID on Server.
    ''' </summary>
    ''' <returns>Returns a dictionary.  The JobGuid is the Key.  JobID is the value.</returns>
    Public Shared Function GetDeviceToServerTranslationByGuid(scConnection As SqlConnection,
                Optional stTransaction As SqlTransaction = Nothing) As Dictionary(Of Guid, Long)

        ' Assigning through Item overwrites, so if two jobs share a Guid the one read last wins,
        ' instead of throwing as Add would.
        Dim dReturnDictionary As New Dictionary(Of Guid, Long)
        Dim strSelect As String = "SELECT [JobID], [JobGuid]" & vbCrLf & "FROM [jJobs]"

        ' This command keeps the default CommandTimeout rather than SQLTIMEOUT.
        Using scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
            Using drReader As SqlDataReader = scCommand.ExecuteReader
                Try
                    While drReader.Read
                        dReturnDictionary.Item(CType(drReader.Item(1), Guid)) = drReader.Item(0)
                    End While
                Finally
                    drReader.Close()
                End Try
            End Using
        End Using

        Return dReturnDictionary
    End Function

#End Region


    ''' <summary>
    ''' Column positions of the SELECT in CreateSelect; the reader constructor uses the same numbers
    ''' as literals.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const JobID As Integer = 0
        Public Const JobNumber As Integer = 1
        Public Const JobDate As Integer = 2
        Public Const JobIsActive As Integer = 3
        Public Const JobDescription As Integer = 4
        Public Const CompanyID As Integer = 5
        Public Const ContactID As Integer = 6
        Public Const JobGuid As Integer = 7
        Public Const JobRowVersion As Integer = 8
        ''' <summary>
        ''' The private constructor leaves the class as a holder of constants only.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

#Region " Async Methods "

    ''' <summary>
    ''' Same query as LoadAll, with the reader awaited.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbJJob))

        Using scCommand As SqlCommand = CreateSelect(Nothing, _
                Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    Public Shared Async Function LoadByIDAsync(ByVal lngJobID As Long, ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbJJob)

        Using scCommand As SqlCommand = CreateSelect(New String() {"[JobID] = @JobID"}, _
                New SqlParameter() {CreateParam("@JobID", SqlDbType.BigInt, lngJobID)}, _
                Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Same flow and flag order as Save; the flags are cleared only after the awaited results have
    ''' been written back, so a faulted task leaves the object new or dirty.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            JobID = drReader.Item(0)
                            JobRowVersion = GetRowVersion(drReader.Item(1))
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
                JobRowVersion = GetRowVersion(CType(Await scCommand.ExecuteScalarAsync, Byte()))
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync
            End Using
        End If
    End Function

    ''' <summary>
    ''' Filters as Save does: only new or dirty items go to the merge, and no deletes run.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        Dim liTarget As New LinkedList(Of DbJJob)
        For Each item In lstRecords
            If item.m_blnIsNew OrElse item.m_blnIsDirty Then
                liTarget.AddLast(item)
            End If
        Next

        Return Await BulkMergeAsync(liTarget.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' As in Sync, any row of [jJobs] whose JobID is not in lstRecords is deleted.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbJJob), ByVal scConnection As SqlConnection, _
            Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)

        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Awaits the table creation and the merge, but the bulk upload and the drop in Finally run
    ''' synchronously.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbJJob(), ByVal blnInsert As Boolean, _
            ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim udtChanges As Changes

        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                ' Perform the Merge
                udtChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' The uploaded records are marked saved only after the merge and the drop have finished.
        For Each record In atRecords
            record.m_blnIsNew = False
            record.m_blnIsDirty = False
        Next

        Return udtChanges
    End Function

    ''' <summary>
    ''' Async form of BulkDelete; intDeleted is captured inside the Try, so the drop in Finally runs
    ''' before it is returned.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbJJob(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
        Dim drRow As DataRow
        Dim intDeleted As Integer

        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using dtTemp As DataTable = CreateBulkDeleteTable()
                For Each record In atRecords
                    drRow = dtTemp.NewRow
                    record.SetRowDelete(drRow)
                    dtTemp.Rows.Add(drRow)
                Next
                ' Load Data Into Server Using Bulk Copy
                Using sbcTemp As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbcTemp.DestinationTableName = "#Source"
                    For Each scColumn As DataColumn In dtTemp.Columns
                        sbcTemp.ColumnMappings.Add(New SqlBulkCopyColumnMapping(scColumn.ColumnName, scColumn.ColumnName))
                    Next
                    sbcTemp.WriteToServer(dtTemp)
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
    ''' Same per-row handling as ProcessMerge, reading the output rows with ReadAsync.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbJJob(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        ' Perform the Merge
        Using drChanges As SqlDataReader = Await scMerge.ExecuteReaderAsync
            Try
                Do While Await drChanges.ReadAsync
                    If Not drChanges.IsDBNull(3) Then
                        With atRecords(CType(drChanges.Item(3), Integer))
                            .JobID = drChanges.Item(0)
                            .JobRowVersion = GetRowVersion(drChanges.Item(1))
                        End With
                    End If

                    Select Case CType(drChanges.Item(2), String).ToLowerInvariant
                        Case "insert"
                            intInserted += 1
                        Case "update"
                            intUpdated += 1
                        Case "delete"
                            intDeleted += 1
                    End Select
                Loop
            Finally
                drChanges.Close()
            End Try
        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Same table definition as CreateMergeSourceTempTable; the two must stay identical, since both
    ''' feed CreateBulkMerge.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Const strCREATE_TEMP_TABLE As String = "CREATE TABLE [#Source] ([JobID] BIGINT, [JobNumber] VARCHAR(MAX), [JobDate] DATETIME, [JobIsActive] BIT, [JobDescription] VARCHAR(MAX), [CompanyID] BIGINT, [ContactID] BIGINT, [JobGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' Create table to upload items
        Using scCreate As New SqlCommand(strCREATE_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync()
        End Using
    End Function

    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Const strCREATE_TEMP_TABLE As String = "CREATE TABLE [#Source] ([JobID] BIGINT)"

        ' Create table to upload items
        Using scCreate As New SqlCommand(strCREATE_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Awaited form of DropSourceTempTable.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Const strDROP_TEMP_TABLE As String = "DROP TABLE [#Source]"

        ' Drop the temp table
        Using scCreate As New SqlCommand(strDROP_TEMP_TABLE, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Awaited form of LoadFromCommand: the first row, or Nothing.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbJJob)
        ' Load the first record returned by the command, 
        ' or return null if there are no records returned
        Dim dbjRecord As DbJJob = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    dbjRecord = New DbJJob(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return dbjRecord
    End Function

    ''' <summary>
    ''' Awaited form of LoadFromCommandList; an empty result gives an empty list.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbJJob))
        ' Load all results from the command
        Dim lstRecords As New List(Of DbJJob)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                Do While Await drReader.ReadAsync
                    lstRecords.Add(New DbJJob(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#End Region

End Class
