Option Explicit On
Option Strict On
Option Infer Off

Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Holds one eaMobileCheckIn row. m_blnIsNew decides between insert and update, and m_blnIsDirty,
''' set by the property setters, decides whether an existing record is written. The shared methods
''' work on a connection the caller owns and must have open, with an optional transaction.
''' </summary>
Public Class DbCheckIn
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' CommandTimeout is in seconds, so 30000 allows each command about 8 hours 20 minutes.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

#Region " Variables "

    Private m_lngMobileCheckInID As Long
    Private m_strMobileCheckInAssetNo As String
    Private m_dMobileCheckInScannedDate As Date
    Private m_gMobileCheckInGuid As System.Guid
    Private m_lngMobileCheckInRowVersion As ULong

    Private m_blnIsNew As Boolean
    Private m_blnIsDirty As Boolean

#End Region

#Region " Properties "

    ''' <summary> The MobileCheckIn record ID (primary key). </summary>
    Public Property MobileCheckInID As Long
        Get
            Return m_lngMobileCheckInID
        End Get
        Set
            If Not Object.Equals(m_lngMobileCheckInID, Value) Then
                ' This is the only setter that leaves the dirty flag alone, so changing just the
                ' ID does not make Save issue an update.
                m_lngMobileCheckInID = Value
                RaisePropertyChanged("MobileCheckInID")
            End If
        End Set
    End Property

    Public Property MobileCheckInAssetNo As String
        Get
            Return m_strMobileCheckInAssetNo
        End Get
        Set
            If Not Object.Equals(m_strMobileCheckInAssetNo, Value) Then
                m_strMobileCheckInAssetNo = Value
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckInAssetNo")
            End If
        End Set
    End Property

    Public Property MobileCheckInScannedDate As Date
        Get
            Return m_dMobileCheckInScannedDate
        End Get
        Set
            If Not Object.Equals(m_dMobileCheckInScannedDate, Value) Then
                m_dMobileCheckInScannedDate = Value
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckInScannedDate")
            End If
        End Set
    End Property

    Public Property MobileCheckInGuid As System.Guid
        Get
            Return m_gMobileCheckInGuid
        End Get
        Set
            If Not Object.Equals(m_gMobileCheckInGuid, Value) Then
                m_gMobileCheckInGuid = Value
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckInGuid")
            End If
        End Set
    End Property

    ''' <summary> The MobileCheckIn record version (used for concurrency). </summary>
    Public Property MobileCheckInRowVersion As ULong
        Get
            Return m_lngMobileCheckInRowVersion
        End Get
        Private Set
            If Not Object.Equals(m_lngMobileCheckInRowVersion, Value) Then
                m_lngMobileCheckInRowVersion = Value
                ' The setter is private and runs only after an insert, update or merge; the
                ' callers clear the dirty flag it sets here afterwards.
                m_blnIsDirty = True
                RaisePropertyChanged("MobileCheckInRowVersion")
            End If
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Only this constructor marks a record as new; records built from a reader are not new.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    'Used by LoadAll and LoadByX to load an object from a datareader
    Protected Sub New(ByVal drReader As SqlDataReader)
        ' Fields are set directly, so no PropertyChanged events fire and the loaded record is
        ' neither new nor dirty. The column indexes come from Ordinals, which must follow the
        ' SELECT in CreateSelect.
        m_lngMobileCheckInID = CType(drReader(DbCheckIn.Ordinals.MobileCheckInID), Long)
        m_strMobileCheckInAssetNo = CType(drReader(DbCheckIn.Ordinals.MobileCheckInAssetNo), String)
        m_dMobileCheckInScannedDate = CType(drReader(DbCheckIn.Ordinals.MobileCheckInScannedDate), Date)
        m_gMobileCheckInGuid = CType(drReader(DbCheckIn.Ordinals.MobileCheckInGuid), System.Guid)

        ' Only the row version is checked for DBNull; a NULL loads as 0.
        m_lngMobileCheckInRowVersion = If(drReader.IsDBNull(DbCheckIn.Ordinals.MobileCheckInRowVersion), 0UL, GetRowVersion(CType(drReader(DbCheckIn.Ordinals.MobileCheckInRowVersion), Byte())))
    End Sub

#End Region

#Region " Methods "

    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        ' Raised only when a value actually changes, since each setter compares with Object.Equals
        ' first.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Positions follow the Add order in CreateInsert: 0 asset no, 1 scanned date, 2 guid.
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_strMobileCheckInAssetNo
        scCommand.Parameters(1).Value = m_dMobileCheckInScannedDate
        scCommand.Parameters(2).Value = m_gMobileCheckInGuid

    End Sub

    ''' <summary>
    ''' Positions follow the Add order in CreateUpdate: 0 ID, 1 asset no, 2 scanned date, 3 guid.
    ''' </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileCheckInID
        scCommand.Parameters(1).Value = m_strMobileCheckInAssetNo
        scCommand.Parameters(2).Value = m_dMobileCheckInScannedDate
        scCommand.Parameters(3).Value = m_gMobileCheckInGuid
    End Sub

    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngMobileCheckInID
    End Sub

    ''' <summary>
    ''' Indexes follow the column order of CreateBulkMergeTable.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileCheckInID
        drRow(1) = m_strMobileCheckInAssetNo
        drRow(2) = m_dMobileCheckInScannedDate
        drRow(3) = m_gMobileCheckInGuid
    End Sub

    Protected Sub SetRowDelete(ByVal drRow As DataRow)
        drRow(0) = m_lngMobileCheckInID
    End Sub

    Private Shared Function GetRowVersion(ByVal abytInput As Byte()) As ULong
        ' SQL Server sends rowversion bytes most significant first, while BitConverter reads them
        ' in machine order (little-endian on x86/x64), so the bytes are reversed first. For
        ' example, 00 00 00 00 00 00 07 D1 reversed reads as 2001. The reverse happens in place on
        ' the caller's array, at least 8 bytes are needed, and a Nothing array makes Array.Reverse
        ' throw.
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

#Region " Static "

#Region " SqlCommand Generators "

    ''' <summary> Loads all objects from the database into a generic list object. </summary>
    Public Overloads Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbCheckIn)
        'Create a temporary command object for the LoadByX function
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            'Execute the command and return the found object
            Return LoadFromCommandList(scCommand)

        End Using
    End Function

    ''' <summary> Loads a single object from the database by it's ID. </summary>
    Public Shared Function LoadByID(ByVal lngMobileCheckInID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbCheckIn
        'Create a temporary command object for the LoadByX function
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckInID] = @MobileCheckInID"}, _
                                                    {CreateParam("@MobileCheckInID", SqlDbType.BigInt, lngMobileCheckInID)}, Nothing, scConnection, stTransaction)

            'Execute the command and return the found object
            Return LoadFromCommand(scCommand)

        End Using
    End Function

    Public Overloads Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        ' A new record is always inserted, dirty or not. A saved record is updated only when
        ' dirty; otherwise Save makes no database call.
        If (m_blnIsNew) Then

            'Create a temporary command object for the Insert
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                'Set params and execute query
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = scCommand.ExecuteReader()
                    Try
                        If drReader.Read() Then
                            MobileCheckInID = CType(drReader(0), Long)
                            MobileCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If
                    Finally
                        'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                        'This should fix that. If one has already been closed the code does nothing
                        drReader.Close()
                    End Try
                End Using

                ' The flags are cleared only after the setters above have run, because setting
                ' MobileCheckInRowVersion marks the record dirty again.
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf (m_blnIsDirty) Then

            'Create a temporary command object for the update
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                'Set params and execute query
                SetParamsUpdate(scCommand)
                ' ExecuteScalar returns the first column of the first @Output row. If no table row
                ' has this ID, nothing is updated, the scalar is Nothing and GetRowVersion throws,
                ' so the flags below stay as they were.
                MobileCheckInRowVersion = GetRowVersion(CType(scCommand.ExecuteScalar(), Byte()))

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If
    End Sub

    Public Overloads Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        ' A record that was never saved has no row, so nothing is done. After deleting, the record
        ' is still marked as not new.
        If Not (m_blnIsNew) Then

            'Create a temporary command object for the Update
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                'Set params and execute query
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()

            End Using

        End If
    End Sub

    ''' <summary> Saves a list of objects to the database. This function only saves objects that are considered dirty
    '''           using the SqlBulkCopy object. This can be a lot faster for a large number of objects. Returns the 
    '''           number of records affected. </summary>
    Public Overloads Shared Function Save(ByVal lstRecords As List(Of DbCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        'Add objects to insert and update lists based on object state
        'Every object is added to the update list to ensure it gets checked for changes
        Dim lstSave As New LinkedList(Of DbCheckIn)

        For Each rRecord As DbCheckIn In lstRecords
            ' Only new or dirty records are uploaded, so the merge's record indexes point into
            ' this filtered array, not into lstRecords. An empty selection still creates #Source,
            ' runs the merge and returns all zeros.
            If rRecord.m_blnIsNew OrElse rRecord.m_blnIsDirty Then lstSave.AddLast(rRecord)
        Next rRecord

        'Perform bulk inserts and updates (NO DELETES)
        Return BulkMerge(CType(lstSave.ToArray(), DbCheckIn()), _
                       True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary> Performs the following actions in one execute:
    '''           - Inserts new objects in the database
    '''           - Updates dirty objects in the database
    '''           - Deletes removed objects from the database
    '''           - Mark all inserted and updated records as clean 
    '''           Returns an object containing the number of Inserted, Updated and 
    '''           Deleted records. </summary>
    Public Overloads Shared Function Sync(ByVal lstRecords As List(Of DbCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        'Perform bulk inserts, updates and deletes
        Return BulkMerge(lstRecords.ToArray(), _
                       True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary> Deletes a list of objects from the database. This function ignores the dirty property
    '''           and deletes all objects in the list. Returns the number of records affected. </summary>
    Public Overloads Shared Function Delete(ByVal lstRecords As List(Of DbCheckIn), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer

        'Perform bulk deletes
        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

    ''' <summary> Bulk merges the passed DbCheckIn records into the database as determined by the insert, update 
    '''           and delete flags. Performs the following actions in one execute:
    '''           - Inserts objects if blnInsert is True and if the partition fields match with any source values
    '''           - Updates objects if blnUpdate is True and if the partition fields match with any source values
    '''           - Deletes objects if blnDelete is True and if the partition fields match with any source values
    '''           All source values must valid objects that do not already exist in the database.
    '''           All target values must exist in the database and must have been retrieved by a LoadByX() function.
    '''           The source DbCheckIn records must contain all partition field values. If blnDelete is True,
    '''           the target DbCheckIn records must also contain all partition field values. Returns an object 
    '''           containing the number of Inserted, Updated and Deleted records. </summary>
    Private Overloads Shared Function BulkMerge(ByVal atRecords() As DbCheckIn, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        'Bulk copy data to a temporary table
        CreateMergeSourceTempTable(scConnection, stTransaction)

        ' #Source is created before this Try, so a failed create never reaches the DROP. Once the
        ' table exists, the Finally drops it even when the upload or merge throws, which frees the
        ' name for the next bulk call on this session. Only one bulk operation can use #Source on
        ' a connection at a time.
        Try

            'Upload the data to the temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create a temporary command object for the BulkMerge
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                'Process the merge results
                BulkMerge = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)

            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        'If successfull update all objects - flag they are not new or dirty anymore
        For Each rRecord As DbCheckIn In atRecords
            ' This runs only when the merge and the drop did not throw; an exception leaves every
            ' record's flags untouched. It must come after ProcessMerge, whose row-version writes
            ' set the dirty flag. Every passed record is cleared, including ones the merge left
            ' unchanged.
            rRecord.m_blnIsNew = False
            rRecord.m_blnIsDirty = False
        Next rRecord

    End Function

    ''' <summary> Bulk deletes the passed DbCheckIn records from the database. Returns the number of records
    '''           affected. </summary>
    Private Overloads Shared Function BulkDelete(ByVal atRecords() As DbCheckIn, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer

        'Bulk copy data to a temporary table
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        ' Rows are deleted by ID whatever their flags are, and the flags on the passed records are
        ' not changed. A DELETE with a join removes each table row once, so a list holding the
        ' same ID twice deletes and counts one row.
        Dim drRow As DataRow

        Try

            'Assign the values to the temporary table
            Using dtSource As DataTable = CreateBulkDeleteTable

                'Add values to the table
                For Each rRecord As DbCheckIn In atRecords
                    drRow = dtSource.NewRow
                    rRecord.SetRowDelete(drRow)
                    dtSource.Rows.Add(drRow)
                Next rRecord

                'Write data to server
                Using sbCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    ' '#Source' resolves to this session's temp table because the bulk copy runs
                    ' on the same connection. stTransaction must be passed when that connection
                    ' has an open transaction.
                    sbCopy.DestinationTableName = "#Source"

                    ' Columns are mapped by name, so the DataTable's column order does not need to
                    ' match #Source.
                    For Each dcColumn As DataColumn In dtSource.Columns
                        sbCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next dcColumn

                    ' BulkCopyTimeout is not set, so the upload uses the SqlBulkCopy default of 30
                    ' seconds, not SQLTIMEOUT.
                    sbCopy.WriteToServer(dtSource)

                End Using
            End Using

            'Create a temporary command object for the Delete
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                'Set params and execute query
                Return scCommand.ExecuteNonQuery()

            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

    End Function

    ''' <summary> Processes the results from the passed merge command. Updates the passed DbCheckIn records
    '''           and using the index returned from the merge results. Returns a Changes object holding
    '''           the number of Inserted, Updated and Deleted records. </summary>
    Private Overloads Shared Function ProcessMerge(ByVal atRecords() As DbCheckIn, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader()

            Try
                While drReader.Read()

                    'Get the resulting action and update record version if required (not deleted)
                    If Not drReader.IsDBNull(3) Then

                        'Update the date of the corresponding record
                        Dim rRecord As DbCheckIn = atRecords(CType(drReader(3), Integer))
                        ' The merge can touch rows in any order, so each output row is matched
                        ' back by its record index, not by its position. The ID is written on
                        ' update as well, where it keeps the same value.
                        rRecord.MobileCheckInID = CType(drReader(0), Long)
                        rRecord.MobileCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))

                    End If

                    ' $action comes back as INSERT, UPDATE or DELETE; lowering it matches the
                    ' cases below.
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
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try

        End Using

        ' Matched rows with no change produce no output, so Updated counts only rows actually
        ' changed, not every dirty record sent.
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary> Uploads the DbCheckIn data to the database. </summary>
    Private Overloads Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbCheckIn, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim drRow As DataRow

        'Assign the values to the temporary table
        Using dtSource As DataTable = CreateBulkMergeTable

            'Add values to the table
            For Each rRecord As DbCheckIn In atRecords
                drRow = dtSource.NewRow
                rRecord.SetRowMerge(drRow)
                dtSource.Rows.Add(drRow)
            Next rRecord

            'Write data to server
            Using sbCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                sbCopy.DestinationTableName = "#Source"

                ' Mapping by name leaves __RecordIndex__ unmapped, so the identity fills it.
                For Each dcColumn As DataColumn In dtSource.Columns
                    sbCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next dcColumn

                ' As in BulkDelete, the upload uses the 30-second SqlBulkCopy default timeout.
                sbCopy.WriteToServer(dtSource)

            End Using
        End Using

    End Sub

    ''' <summary> Creates the temporary table in the database. </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        'Create the temp table
        Dim strSQL As String = "CREATE TABLE [#Source] " & _
                                "([MobileCheckInID] BIGINT, [MobileCheckInAssetNo] NVARCHAR(MAX), [MobileCheckInScannedDate] DATETIME, " & _
                               "[MobileCheckInGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' [__RecordIndex__] is an identity that starts at 0, and the bulk copy does not map it, so
        ' the server numbers each uploaded row. ProcessMerge uses that number as the index into
        ' atRecords. That holds only while rows receive identity values in the order they are
        ' sent, so the upload must send them in array order. #Source lives only for the session,
        ' so creating, uploading, merging and dropping must all run on this one open connection.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary> Creates the temporary table in the database </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        'Create the temp table
        Dim strSQL As String = "CREATE TABLE [#Source] " & _
                                "([MobileCheckInID] BIGINT)"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary> Drops the temporary table from the database. </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strSQL As String = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary> Creates the table schema required for a bulk merge. </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable

        'Create the table - fields must be in the same order as the command select statement
        Dim dtTable As New DataTable("eaMobileCheckIn")
        ' Positions must match the indexes used in SetRowMerge, and the names must match the
        ' #Source columns for the by-name bulk copy mapping.
        dtTable.Columns.Add("MobileCheckInID", GetType(Long))
        dtTable.Columns.Add("MobileCheckInAssetNo", GetType(String))
        dtTable.Columns.Add("MobileCheckInScannedDate", GetType(Date))
        dtTable.Columns.Add("MobileCheckInGuid", GetType(System.Guid))
        Return dtTable

    End Function

    ''' <summary> Creates the table schema required for a bulk delete. </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable

        'Create the table - fields must be in the same order as the command select statement
        Dim dtTable As New DataTable("eaMobileCheckIn")
        dtTable.Columns.Add("MobileCheckInID", GetType(Long))
        Return dtTable

    End Function

#End Region

#Region " Fill Object Methods "

    ''' <summary> Loads a single DbCheckIn object based on the passed SqlCommand. </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbCheckIn

        Dim rRecord As DbCheckIn = Nothing

        'Execute the command and get a single record
        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                'If the record exists create a new DbCheckIn object and return it
                If drReader.Read() Then
                    ' Only the first row is read. If the query matches several rows the rest are
                    ' ignored, and with no ORDER BY which row comes first is not defined. No row
                    ' gives Nothing.
                    rRecord = New DbCheckIn(drReader)
                End If
            Finally
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try
        End Using

        Return rRecord

    End Function

    ''' <summary> Loads a list of DbCheckIn objects based on the passed SqlCommand. </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbCheckIn)

        Dim lstRecords As New List(Of DbCheckIn)

        'Execute the command and get a list of records
        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                'Loop through each record and add a new DbCheckIn object to the list to return
                While drReader.Read()
                    lstRecords.Add(New DbCheckIn(drReader))
                End While
            Finally
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try
        End Using

        Return lstRecords

    End Function

    'Fix for INT -> BIGINT problems
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        ' The type is set explicitly instead of being inferred from the value, so a Long is sent
        ' as the SqlDbType given, for example BigInt.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

#End Region

#Region " SqlCommand Builders "

    ''' <summary> Creates a select command with the passed where clauses, parameters and sort fields. </summary>
    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' The column order must match the Ordinals class, which the reader constructor uses.
        Dim strSQL As String = "SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate], [MobileCheckInGuid], [MobileCheckInRowVersion]" & vbCrLf & _
                               "FROM [eaMobileCheckIn]"

        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            ' Each clause is wrapped in parentheses and joined with AND; {"A = @A", "B = @B"}
            ' gives WHERE (A = @A) AND (B = @B) over two lines. Clauses and sort fields go in as
            ' SQL text, so values must be passed through aspParams.
            strSQL &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            strSQL &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand

    End Function

    ''' <summary> Creates the insert command. </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' ID and row version are both generated by the table, so they are read back through
        ' @Output after the insert.
        Dim strSQL As String = "DECLARE @Output TABLE([MobileCheckInID] BIGINT, [MobileCheckInRowVersion] VARBINARY(8));" & vbCrLf & _
                               "INSERT INTO [eaMobileCheckIn] ([MobileCheckInAssetNo], [MobileCheckInScannedDate], [MobileCheckInGuid])" & vbCrLf & _
                               "OUTPUT INSERTED.[MobileCheckInID], INSERTED.[MobileCheckInRowVersion] INTO @Output" & vbCrLf & _
                               "VALUES (@MobileCheckInAssetNo, @MobileCheckInScannedDate, @MobileCheckInGuid);" & vbCrLf & _
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckInGuid", SqlDbType.UniqueIdentifier)
        Return scCommand

    End Function

    ''' <summary> Creates the update command. </summary>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Only the ID is matched. The new row version comes back through OUTPUT so the object
        ' holds the value this update wrote, and @Output is used for the same trigger reason as
        ' the merge.
        Dim strSQL As String = "DECLARE @Output TABLE([MobileCheckInRowVersion] VARBINARY(8));" & vbCrLf & _
                               "UPDATE [eaMobileCheckIn]" & vbCrLf & _
                               "SET [MobileCheckInAssetNo] = @MobileCheckInAssetNo, [MobileCheckInScannedDate] = @MobileCheckInScannedDate, [MobileCheckInGuid] = @MobileCheckInGuid" & vbCrLf & _
                               "OUTPUT INSERTED.[MobileCheckInRowVersion] INTO @Output" & vbCrLf & _
                               "WHERE [MobileCheckInID] = @MobileCheckInID;" & vbCrLf & _
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@MobileCheckInAssetNo", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@MobileCheckInScannedDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@MobileCheckInGuid", SqlDbType.UniqueIdentifier)
        Return scCommand

    End Function

    ''' <summary> Creates the delete command. </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String = "DELETE FROM [eaMobileCheckIn]" & vbCrLf & _
                               "WHERE [MobileCheckInID] = @MobileCheckInID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@MobileCheckInID", SqlDbType.BigInt)
        Return scCommand

    End Function

    ''' <summary> Creates the bulk merge command based on the insert, update and delete flags. </summary>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String = "DECLARE @Output TABLE([MobileCheckInID] BIGINT, [MobileCheckInRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
                               "MERGE INTO [eaMobileCheckIn] AS d" & vbCrLf & _
                               "USING [#Source] AS s" & vbCrLf & _
                               "ON (d.[MobileCheckInID] = s.[MobileCheckInID])" & vbCrLf

        ' Each partition field F adds AND (d.[F] = s.[F]) to the join, so rows count as matched
        ' only within the same partition.
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbCrLf
        End If

        If blnInsert Then
            ' Source rows with no matching ID are inserted without their ID, so the table assigns
            ' one. New records carry ID 0 by default and are inserted only if no table row has
            ' that ID. A record whose ID matches an existing row is updated instead.
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strSQL &= "    THEN INSERT ([MobileCheckInAssetNo], [MobileCheckInScannedDate], [MobileCheckInGuid])" & vbCrLf
            strSQL &= "    VALUES (s.[MobileCheckInAssetNo], s.[MobileCheckInScannedDate], s.[MobileCheckInGuid])" & vbCrLf
        End If

        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' Here each field is compared with a parameter named @F, which this method does
                ' not add to the command.
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbCrLf
            Else
                ' With no partition fields, every table row whose ID is not in the source is
                ' deleted. Sync passes all its records here, so Sync with an empty list removes
                ' every row of eaMobileCheckIn.
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strSQL &= "    THEN DELETE" & vbCrLf
        End If

        If blnUpdate Then
            ' A matched row is updated only when some column differs, with NULL counted as equal
            ' to NULL. Unchanged rows therefore produce no OUTPUT row and their records keep the
            ' old row version. COLLATE DATABASE_DEFAULT on both sides avoids a collation conflict
            ' between the temp table column, which takes tempdb's collation, and the table column.
            ' Under a case-insensitive collation, an asset number that changes only in letter case
            ' counts as equal and is not written.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[MobileCheckInAssetNo] IS NOT NULL AND s.[MobileCheckInAssetNo] IS NOT NULL AND d.[MobileCheckInAssetNo] COLLATE DATABASE_DEFAULT = s.[MobileCheckInAssetNo] COLLATE DATABASE_DEFAULT) OR (d.[MobileCheckInAssetNo] IS NULL AND s.[MobileCheckInAssetNo] IS NULL))) OR (NOT ((d.[MobileCheckInScannedDate] IS NOT NULL AND s.[MobileCheckInScannedDate] IS NOT NULL AND d.[MobileCheckInScannedDate] = s.[MobileCheckInScannedDate]) OR (d.[MobileCheckInScannedDate] IS NULL AND s.[MobileCheckInScannedDate] IS NULL))) OR (NOT ((d.[MobileCheckInGuid] IS NOT NULL AND s.[MobileCheckInGuid] IS NOT NULL AND d.[MobileCheckInGuid] = s.[MobileCheckInGuid]) OR (d.[MobileCheckInGuid] IS NULL AND s.[MobileCheckInGuid] IS NULL))))" & vbCrLf
            strSQL &= "    THEN UPDATE SET d.[MobileCheckInAssetNo] = s.[MobileCheckInAssetNo], d.[MobileCheckInScannedDate] = s.[MobileCheckInScannedDate], d.[MobileCheckInGuid] = s.[MobileCheckInGuid]" & vbCrLf
        End If

        ' The output goes into @Output and is then selected because SQL Server rejects OUTPUT sent
        ' straight to the client when the target table has enabled triggers. __RecordIndex__ comes
        ' from the source side, so it is NULL on deleted rows, and ProcessMerge uses that NULL to
        ' skip them.
        strSQL &= "OUTPUT INSERTED.[MobileCheckInID], INSERTED.[MobileCheckInRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strSQL &= "SELECT * FROM @Output"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

    End Function

    ''' <summary> Creates the bulk delete command. </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String = "DELETE d" & vbCrLf & _
                               "FROM [eaMobileCheckIn] d" & vbCrLf & _
                               "INNER JOIN [#Source] s ON d.[MobileCheckInID] = s.[MobileCheckInID]"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

    End Function

#End Region

#End Region

#End Region

#Region " Ordinals "

    'Helpful ordinals for better readability
    Protected NotInheritable Class Ordinals
        ''' <summary>
        ''' These must match the column order of the SELECT in CreateSelect.
        ''' </summary>
        Public Const MobileCheckInID As Integer = 0
        Public Const MobileCheckInAssetNo As Integer = 1
        Public Const MobileCheckInScannedDate As Integer = 2
        Public Const MobileCheckInGuid As Integer = 3
        Public Const MobileCheckInRowVersion As Integer = 4
        Private Sub New()
        End Sub
    End Class

#End Region

#Region " Changes Class "

    Public Structure Changes

        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            ' Total is the sum of the three counts; Changes(3, 2, 1) gives Total 6.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub

    End Structure

#End Region

#Region " Async Methods "

    ''' <summary> Loads all objects from the database into a generic list object. </summary>
    Public Overloads Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbCheckIn))
        'Create a temporary command object for the LoadByX function
        Using scCommand As SqlCommand = CreateSelect(Nothing, _
                Nothing, Nothing, scConnection, stTransaction)

            'Execute the command and return the found object
            Return Await LoadFromCommandListAsync(scCommand)

        End Using
    End Function

    ''' <summary> Loads a single object from the database by it's ID. </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngMobileCheckInID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbCheckIn)
        'Create a temporary command object for the LoadByX function
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckInID] = @MobileCheckInID"}, _
                {CreateParam("@MobileCheckInID", SqlDbType.BigInt, lngMobileCheckInID)}, _
                 Nothing, scConnection, stTransaction)

            'Execute the command and return the found object
            Return Await LoadFromCommandAsync(scCommand)

        End Using
    End Function

    ''' <summary>
    ''' Same steps and flag rules as Save.
    ''' </summary>
    Public Overloads Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If (m_blnIsNew) Then

            'Create a temporary command object for the Insert
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                'Set params and execute query
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
                    Try
                        If Await drReader.ReadAsync() Then
                            MobileCheckInID = CType(drReader(0), Long)
                            MobileCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))
                        End If
                    Finally
                        'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                        'This should fix that. If one has already been closed the code does nothing
                        drReader.Close()
                    End Try
                End Using

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf (m_blnIsDirty) Then

            'Create a temporary command object for the update
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                'Set params and execute query
                SetParamsUpdate(scCommand)
                ' As in Save, no matching row leaves the scalar Nothing and the flags unchanged.
                MobileCheckInRowVersion = GetRowVersion(CType(Await scCommand.ExecuteScalarAsync(), Byte()))

                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If
    End Function

    Public Overloads Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If Not (m_blnIsNew) Then

            'Create a temporary command object for the Update
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                'Set params and execute query
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()

            End Using

        End If
    End Function

    ''' <summary> Saves a list of objects to the database. This function only saves objects that are considered dirty
    '''           using the SqlBulkCopy object. This can be a lot faster for a large number of objects. Returns the 
    '''           number of records affected. </summary>
    Public Overloads Shared Async Function SaveAsync(
        ByVal lstRecords As List(Of DbCheckIn),
        ByVal scConnection As SqlConnection,
        Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        'Add objects to insert and update lists based on object state
        'Every object is added to the update list to ensure it gets checked for changes
        Dim lstSave As New LinkedList(Of DbCheckIn)

        For Each rRecord As DbCheckIn In lstRecords
            ' As in Save, merge indexes refer to this filtered array.
            If rRecord.m_blnIsNew OrElse rRecord.m_blnIsDirty Then lstSave.AddLast(rRecord)
        Next rRecord

        'Perform bulk inserts and updates (NO DELETES)
        Return Await BulkMergeAsync(CType(lstSave.ToArray(), DbCheckIn()), _
                       True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary> Performs the following actions in one execute:
    '''           - Inserts new objects in the database
    '''           - Updates dirty objects in the database
    '''           - Deletes removed objects from the database
    '''           - Mark all inserted and updated records as clean 
    '''           Returns an object containing the number of Inserted, Updated and 
    '''           Deleted records. </summary>
    Public Overloads Shared Async Function SyncAsync(
          ByVal lstRecords As List(Of DbCheckIn),
          ByVal scConnection As SqlConnection,
          Optional ByVal stTransaction As SqlTransaction = Nothing
      ) As Task(Of Changes)

        'Perform bulk inserts, updates and deletes
        Return Await BulkMergeAsync(lstRecords.ToArray(),
                       True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary> Deletes a list of objects from the database. This function ignores the dirty property
    '''           and deletes all objects in the list. Returns the number of records affected. </summary>
    Public Overloads Shared Async Function DeleteAsync(
          ByVal lstRecords As List(Of DbCheckIn),
          ByVal scConnection As SqlConnection,
          Optional ByVal stTransaction As SqlTransaction = Nothing
      ) As Task(Of Integer)
        'Perform bulk deletes
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary> Bulk merges the passed DbCheckIn records into the database as determined by the insert, update 
    '''           and delete flags. Performs the following actions in one execute:
    '''           - Inserts objects if blnInsert is True and if the partition fields match with any source values
    '''           - Updates objects if blnUpdate is True and if the partition fields match with any source values
    '''           - Deletes objects if blnDelete is True and if the partition fields match with any source values
    '''           All source values must valid objects that do not already exist in the database.
    '''           All target values must exist in the database and must have been retrieved by a LoadByX() function.
    '''           The source DbCheckIn records must contain all partition field values. If blnDelete is True,
    '''           the target DbCheckIn records must also contain all partition field values. Returns an object 
    '''           containing the number of Inserted, Updated and Deleted records. </summary>
    Private Overloads Shared Async Function BulkMergeAsync(
        ByVal atRecords() As DbCheckIn,
        ByVal blnInsert As Boolean,
        ByVal blnUpdate As Boolean,
        ByVal blnDelete As Boolean,
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction
        ) As Task(Of Changes)

        'Bulk copy data to a temporary table
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Dim chgResult As Changes

        Try

            'Upload the data to the temp table
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create a temporary command object for the BulkMerge
            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert,
                                                            blnUpdate, blnDelete, Nothing,
                                                            scConnection, stTransaction)

                'Process the merge results
                chgResult = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)

            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        'If successfull update all objects - flag they are not new or dirty anymore
        For Each rRecord As DbCheckIn In atRecords
            ' As in BulkMerge, this runs only when nothing threw, and only after the row-version
            ' writes in ProcessMergeAsync.
            rRecord.m_blnIsNew = False
            rRecord.m_blnIsDirty = False
        Next rRecord

        Return chgResult

    End Function

    ''' <summary> Bulk deletes the passed DbCheckIn records from the database. Returns the number of records
    '''           affected. </summary>
    Private Overloads Shared Async Function BulkDeleteAsync(
        ByVal atRecords() As DbCheckIn,
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction
        ) As Task(Of Integer)

        'Bulk copy data to a temporary table
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Dim drRow As DataRow

        Try

            'Assign the values to the temporary table
            Using dtSource As DataTable = CreateBulkDeleteTable

                'Add values to the table
                For Each rRecord As DbCheckIn In atRecords
                    drRow = dtSource.NewRow
                    rRecord.SetRowDelete(drRow)
                    dtSource.Rows.Add(drRow)
                Next rRecord

                'Write data to server
                Using sbCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    sbCopy.DestinationTableName = "#Source"

                    For Each dcColumn As DataColumn In dtSource.Columns
                        sbCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next dcColumn

                    sbCopy.WriteToServer(dtSource)

                End Using
            End Using

            'Create a temporary command object for the Delete
            Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                'Set params and execute query
                Return Await scCommand.ExecuteNonQueryAsync()

            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

    End Function

    ''' <summary> Processes the results from the passed merge command. Updates the passed DbCheckIn records
    '''           and using the index returned from the merge results. Returns a Changes object holding
    '''           the number of Inserted, Updated and Deleted records. </summary>
    Private Overloads Shared Async Function ProcessMergeAsync(
        ByVal atRecords() As DbCheckIn,
        ByVal scMerge As SqlCommand,
        ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction
        ) As Task(Of Changes)

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync()

            Try
                While Await drReader.ReadAsync()

                    'Get the resulting action and update record version if required (not deleted)
                    If Not drReader.IsDBNull(3) Then

                        'Update the date of the corresponding record
                        Dim rRecord As DbCheckIn = atRecords(CType(drReader(3), Integer))
                        ' Same mapping by record index as ProcessMerge.
                        rRecord.MobileCheckInID = CType(drReader(0), Long)
                        rRecord.MobileCheckInRowVersion = GetRowVersion(CType(drReader(1), Byte()))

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
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try

        End Using

        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

    ''' <summary> Creates the temporary table in the database. </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(
       ByVal scConnection As SqlConnection,
       ByVal stTransaction As SqlTransaction
       ) As Task

        'Create the temp table
        Dim strSQL As String = "CREATE TABLE [#Source] " & _
                               "([MobileCheckInID] BIGINT, [MobileCheckInAssetNo] NVARCHAR(MAX), [MobileCheckInScannedDate]" & _
                               " DATETIME, " & _
                               "[MobileCheckInGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        ' Same #Source layout and record-index rules as CreateMergeSourceTempTable.
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary> Creates the temporary table in the database </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(
       ByVal scConnection As SqlConnection,
       ByVal stTransaction As SqlTransaction
       ) As Task

        'Create the temp table
        Dim strSQL As String = "CREATE TABLE [#Source] " & _
                                "([MobileCheckInID] BIGINT)"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary> Drops the temporary table from the database. </summary>
    Protected Shared Async Function DropSourceTempTableAsync(
       ByVal scConnection As SqlConnection,
       ByVal stTransaction As SqlTransaction
       ) As Task

        Dim strSQL As String = "DROP TABLE [#Source]"

        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

#Region " Fill Object Methods "

    ''' <summary> Loads a single DbCheckIn object based on the passed SqlCommand. </summary>
    Protected Shared Async Function LoadFromCommandAsync(
       ByVal scCommand As SqlCommand
       ) As Task(Of DbCheckIn)

        Dim rRecord As DbCheckIn = Nothing

        'Execute the command and get a single record
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                'If the record exists create a new DbCheckIn object and return it
                If Await drReader.ReadAsync() Then
                    rRecord = New DbCheckIn(drReader)
                End If
            Finally
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try
        End Using

        Return rRecord

    End Function

    ''' <summary> Loads a list of DbCheckIn objects based on the passed SqlCommand. </summary>
    Protected Shared Async Function LoadFromCommandListAsync(
         ByVal scCommand As SqlCommand
         ) As Task(Of List(Of DbCheckIn))

        Dim lstRecords As New List(Of DbCheckIn)

        'Execute the command and get a list of records
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                'Loop through each record and add a new DbCheckIn object to the list to return
                While Await drReader.ReadAsync()
                    lstRecords.Add(New DbCheckIn(drReader))
                End While
            Finally
                'If a reader object remains open the whole connection is tied up until it is garbage collected (SS 2005)
                'This should fix that. If one has already been closed the code does nothing
                drReader.Close()
            End Try
        End Using

        Return lstRecords

    End Function

#End Region

#End Region

    ''' <summary>
    ''' This lives only in memory. No SQL, parameter or merge row reads or writes it, and setting it
    ''' neither raises PropertyChanged nor sets the dirty flag.
    ''' </summary>
    Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' Returns Nothing when no row has this guid, and just one record when several do.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidMobileCheckInGuid As System.Guid, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbCheckIn
        'Create a temporary command object for the LoadByX function
        Using scCommand As SqlCommand = CreateSelect({"[MobileCheckInGuid] = @MobileCheckInGuid"}, _
                                                    {CreateParam("@MobileCheckInGuid", SqlDbType.UniqueIdentifier, gidMobileCheckInGuid)}, Nothing, scConnection, stTransaction)

            'Execute the command and return the found object
            Return LoadFromCommand(scCommand)

        End Using
    End Function
End Class
