' Maps rows of the eaLocation table to DbLocation objects and writes them back. Records can be
' written one at a time with parameterized INSERT, UPDATE and DELETE commands, or in bulk by
' copying them into a session temp table named #Source and running one MERGE or joined DELETE
' against it. Each instance keeps two flags, new and dirty: Save uses them to choose between
' insert, update or nothing, the bulk save uses them to pick records, and the bulk merge clears
' them. Readers fill instances by column position, so the Ordinals constants, the SELECT column
' list and the reader constructor must stay in the same order. Every method works on the caller's
' connection and optional transaction and never opens, commits or closes them itself.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Threading.Tasks

''' <summary>
''' Contains all functionality relating to reading and writing the eaLocation table directly in the DB.
''' </summary>
Public Class DbLocation
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' The default timeout value for SQL commands.  Defined as a constant so it can be customized.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    ''' <summary>
    ''' The setters call this only when a value actually changes, so bound clients are not notified
    ''' of assignments that change nothing.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Nested class to represent the ordinal value of each field in the table.
    ''' </summary>
    Protected NotInheritable Class Ordinals

        ''' <summary>
        ''' Zero-based positions in the SELECT list built by CreateSelect; the reader constructor
        ''' reads by these positions, so reordering those columns requires renumbering these.
        ''' </summary>
        Public Const LocationID As Integer = 0
        Public Const SiteID As Integer = 1
        Public Const LocationName As Integer = 2
        Public Const LocationDescription As Integer = 3
        Public Const LocationNotes As Integer = 4
        Public Const LocationIsActive As Integer = 5
        Public Const LocationGuid As Integer = 6

        ''' <summary>
        ''' The private constructor keeps this constants-only class from being instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Represents the total changes a update command affected.
    ''' </summary>
    Public Structure Changes

        ''' <summary>
        ''' Sum of the three counters, fixed when the structure is built; for example 2 inserts, 3
        ''' updates and 0 deletes give a Total of 5.
        ''' </summary>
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

    ''' <summary>
    ''' Key of the row, generated by the table on insert.
    ''' </summary>
    Private m_lngLocationID As Long
    ''' <summary>
    ''' The setter raises PropertyChanged but, unlike the other setters, leaves the dirty flag
    ''' untouched, so writing the generated key back after an insert or merge does not make the
    ''' record look changed.
    ''' </summary>
    Public Property LocationID As Long
        Get
            Return m_lngLocationID
        End Get
        Set(value As Long)
            If Not Equals(m_lngLocationID, value) Then
                m_lngLocationID = value
                Me.RaisePropertyChanged("LocationID")
            End If
        End Set
    End Property
    Private m_lngSiteID As Long
    Public Property SiteID As Long
        Get
            Return m_lngSiteID
        End Get
        Set(value As Long)
            ' Each remaining setter marks the record dirty on a real change; a dirty record that
            ' is not new is written by Save with an UPDATE.
            If Not Equals(m_lngSiteID, value) Then
                m_lngSiteID = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("SiteID")
            End If
        End Set
    End Property
    Private m_strLocationName As String
    Public Property LocationName As String
        Get
            Return m_strLocationName
        End Get
        Set(value As String)
            ' Equals compares string contents, so assigning an equal string does not set the dirty
            ' flag; Nothing and an empty string count as different values.
            If Not Equals(m_strLocationName, value) Then
                m_strLocationName = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("LocationName")
            End If
        End Set
    End Property
    Private m_strLocationDescription As String
    Public Property LocationDescription As String
        Get
            Return m_strLocationDescription
        End Get
        Set(value As String)
            If Not Equals(m_strLocationDescription, value) Then
                m_strLocationDescription = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("LocationDescription")
            End If
        End Set
    End Property
    Private m_strLocationNotes As String
    Public Property LocationNotes As String
        Get
            Return m_strLocationNotes
        End Get
        Set(value As String)
            If Not Equals(m_strLocationNotes, value) Then
                m_strLocationNotes = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("LocationNotes")
            End If
        End Set
    End Property
    Private m_blnLocationIsActive As Boolean
    Public Property LocationIsActive As Boolean
        Get
            Return m_blnLocationIsActive
        End Get
        Set(value As Boolean)
            If Not Equals(m_blnLocationIsActive, value) Then
                m_blnLocationIsActive = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("LocationIsActive")
            End If
        End Set
    End Property
    Private m_gLocationGuid As Guid
    Public Property LocationGuid As Guid
        Get
            Return m_gLocationGuid
        End Get
        Set(value As Guid)
            ' Guids are compared by value, so assigning the same Guid again has no effect.
            If Not Equals(m_gLocationGuid, value) Then
                m_gLocationGuid = value
                m_blnIsDirty = True
                Me.RaisePropertyChanged("LocationGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' True until the record has been loaded from or written to the database; Save uses it to
    ''' choose INSERT, and Delete uses it to skip records that were never stored.
    ''' </summary>
    Private m_blnIsNew As Boolean = True
    ''' <summary>
    ''' Set by the property setters and cleared after a successful write; Save only consults it when
    ''' the record is not new.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    ''' <summary>
    ''' A record built here starts as new with a LocationID of 0, so its first Save inserts it and
    ''' stores the generated key.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads a record from the specified data reader.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlClient.SqlDataReader)

        ' Reads each column by position from the reader's current row. The row must use
        ' CreateSelect's column order, and every column needs a non-NULL value because CLng, CStr,
        ' CBool and the Guid conversion do not accept DBNull.
        m_lngLocationID = CLng(drReader(Ordinals.LocationID))
        m_lngSiteID = CLng(drReader(Ordinals.SiteID))
        m_strLocationName = CStr(drReader(Ordinals.LocationName))
        m_strLocationDescription = CStr(drReader(Ordinals.LocationDescription))
        m_strLocationNotes = CStr(drReader(Ordinals.LocationNotes))
        m_blnLocationIsActive = CBool(drReader(Ordinals.LocationIsActive))
        m_gLocationGuid = CType(drReader(Ordinals.LocationGuid), System.Guid)
        ' Marks the record as already stored, so a later Save updates it instead of inserting it,
        ' and only when a setter has made it dirty.
        m_blnIsNew = False

    End Sub

#Region "Public Methods"

    ''' <summary>
    ''' Builds an unfiltered, unsorted SELECT and returns every row as a record; an empty table
    ''' yields an empty list, not Nothing.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Generic.List(Of DbLocation)

        Using scSelect As SqlClient.SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            LoadAll = LoadFromCommandList(scSelect)

        End Using

    End Function

    ''' <summary>
    ''' Filters on the key with a BigInt parameter; returns Nothing when no row has that LocationID.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngLocationID As Long, ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As DbLocation

        Using scSelect As SqlClient.SqlCommand = CreateSelect(New String() {"[LocationID] = @LocationID"}, {CreateParam("@LocationID", SqlDbType.BigInt, lngLocationID)}, Nothing, scConnection, stTransaction)

            LoadByID = LoadFromCommand(scSelect)

        End Using

    End Function

    ''' <summary>
    ''' Inserts a new record, updates a stored one that has changed, and does nothing for a stored
    ''' record that is clean, so repeated calls without changes send no SQL.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing)

        If m_blnIsNew Then

            Using scInsert As SqlClient.SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scInsert)
                ' ExecuteScalar returns the first column of the first row of the final SELECT from
                ' @Output, which is the key the table generated; assigning it through the property
                ' raises PropertyChanged without marking the record dirty.
                LocationID = CLng(scInsert.ExecuteScalar())
                ' Both flags are cleared only after the command succeeds; an exception leaves them
                ' set, so calling Save again repeats the same operation.
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            Using scUpdate As SqlClient.SqlCommand = CreateUpdate(scConnection, stTransaction)

                ' SetParamsUpdate fills parameters by position, in the Add order of CreateUpdate.
                SetParamsUpdate(scUpdate)
                scUpdate.ExecuteNonQuery()
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Deletes the row with this record's key and skips a record that was never stored. The
    ''' record's flags are left as they are afterwards.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing)

        If Not m_blnIsNew Then

            Using scDelete As SqlClient.SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scDelete)
                scDelete.ExecuteNonQuery()

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Uploads only new or dirty records and merges them with insert and update enabled but delete
    ''' disabled, so table rows that are absent from the list stay in the table.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Changes

        ' The filtered records keep their list order, and that order becomes each record's index
        ' in the merge.
        Dim lstChanged As New Generic.LinkedList(Of DbLocation)

        For Each o In lstRecords
            If o.m_blnIsNew OrElse o.m_blnIsDirty Then lstChanged.AddLast(o)
        Next

        ' An empty selection still runs the whole temp-table round trip and returns zero counts.
        Return BulkMerge(lstChanged.ToArray(), True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Merges every listed record with insert, update and delete enabled and no partition fields.
    ''' Any table row whose LocationID is not in the list is deleted, so an empty list deletes every
    ''' row in eaLocation.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Changes

        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Deletes the table rows whose keys appear in the list and returns how many rows were removed;
    ''' keys with no matching row are ignored, and the records' flags are not changed.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Integer

        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

#End Region

    ''' <summary>
    ''' Runs the merge sequence: create #Source, bulk copy the records, execute the MERGE, read back
    ''' keys and counts, then drop #Source. Because #Source has a fixed name on the caller's
    ''' connection, only one bulk operation can run on a connection at a time.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords As DbLocation(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Changes

        'Create temp table

        CreateMergeSourceTempTable(scConnection, stTransaction)

        ' The Finally drops #Source even when the upload or the merge throws, so a later bulk call
        ' on the same connection can create it again. The CREATE runs before the Try, so a failed
        ' CREATE leaves nothing to drop.
        Try

            'Upload records to temp table

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create bulk merge command

            Using scMerge As SqlClient.SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                'Execute command and process results

                BulkMerge = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)

            End Using

        Finally

            'Drop temp table

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        'Clean dirty flags

        For Each o In atRecords
            ' Flags are cleared only when the merge succeeded, and for every uploaded record,
            ' including those the MERGE skipped because they already matched the table.
            o.m_blnIsNew = False
            o.m_blnIsDirty = False
        Next

    End Function

    ''' <summary>
    ''' Follows the same temp-table sequence as BulkMerge, but #Source holds only keys and the
    ''' statement is a DELETE joined to it; the result is the row count from ExecuteNonQuery.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords As DbLocation(), ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Integer

        'Create temp table

        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try

            'Upload records to temp table

            Using dtRecords As DataTable = CreateBulkDeleteTable()

                Dim drRow As DataRow

                ' One row per record, holding only its LocationID.
                For Each o In atRecords

                    drRow = dtRecords.NewRow()
                    o.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)

                Next

                ' The copy is enlisted in the caller's transaction, so the uploaded keys and the
                ' delete commit or roll back together.
                Using bc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    bc.DestinationTableName = "#Source"

                    ' Columns are mapped by name, so the DataTable's column order does not have to
                    ' match #Source.
                    For Each oColumn As DataColumn In dtRecords.Columns
                        bc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(oColumn.ColumnName, oColumn.ColumnName))
                    Next

                    bc.WriteToServer(dtRecords)

                End Using

            End Using

            'Create bulk delete command

            Using scDelete As SqlClient.SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                'Execute the delete

                BulkDelete = scDelete.ExecuteNonQuery

            End Using

        Finally

            'Drop temp table

            DropSourceTempTable(scConnection, stTransaction)

        End Try

    End Function

    ''' <summary>
    ''' Runs the MERGE, whose final SELECT returns one row per action with the key, the action name
    ''' and the source record index, and turns those rows into counts. A matched row that needed no
    ''' change produces no output row and is not counted.
    ''' </summary>
    Private Shared Function ProcessMerge(ByVal atRecords As DbLocation(), ByVal scMerge As SqlClient.SqlCommand, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Changes

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlClient.SqlDataReader = scMerge.ExecuteReader()

            Try

                ' Column 0 is the output key, column 1 the action, and column 2 the
                ' __RecordIndex__ of the source row.
                Do While drReader.Read()

                    ' A deleted row has no source row, so its index is NULL and no record is
                    ' touched. For inserts and updates the index equals the record's position in
                    ' atRecords, because the identity numbered the uploaded rows from 0 in upload
                    ' order; for example, the third uploaded record has index 2, and its generated
                    ' key is written to atRecords(2).
                    If Not drReader.IsDBNull(2) Then
                        ' Assigning through the property leaves the dirty flag unchanged and
                        ' raises PropertyChanged only if the key differs, so updated existing rows
                        ' raise nothing.
                        atRecords(CInt(drReader(2))).LocationID = CLng(drReader(0))
                    End If

                    ' $action comes back in upper case, and ToLowerInvariant makes the match independent of
                    ' case. Any other value is counted nowhere.
                    Select Case CStr(drReader(1)).ToLowerInvariant()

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

        ' Total is computed as the sum of the three counts.
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

#Region "Database Functionality"

    ''' <summary>
    ''' Copies each record into a DataTable shaped like #Source but without __RecordIndex__, then
    ''' bulk copies it in; leaving that column unmapped lets its identity number the rows 0, 1, 2 in
    ''' the order they arrive.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbLocation(), ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Dim drRow As DataRow

        Using dtRecords As DataTable = CreateBulkMergeTable()

            For Each o In atRecords

                drRow = dtRecords.NewRow()
                ' SetRowMerge writes by position, so its order must match the columns of
                ' CreateBulkMergeTable.
                o.SetRowMerge(drRow)
                dtRecords.Rows.Add(drRow)

            Next

            Using bc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                bc.DestinationTableName = "#Source"

                For Each oColumn As DataColumn In dtRecords.Columns
                    bc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(oColumn.ColumnName, oColumn.ColumnName))
                Next

                bc.WriteToServer(dtRecords)

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Creates the session temp table used as the MERGE source; a # table is visible only to this
    ''' connection and lasts until it is dropped or the connection closes.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        ' __RecordIndex__ starts at 0 and steps by 1, so each row's value equals the array index
        ' of the record it came from.
        Const SQL As String = "CREATE TABLE [#Source] (" &
                                "[LocationID] BIGINT, " &
                                "[SiteID] BIGINT, " &
                                "[LocationName] NVARCHAR(MAX), " &
                                "[LocationDescription] NVARCHAR(MAX), " &
                                "[LocationNotes] NVARCHAR(MAX), " &
                                "[LocationIsActive] BIT, " &
                                "[LocationGuid] UNIQUEIDENTIFIER, " &
                                "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            ' CommandTimeout is measured in seconds.
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' In the delete form of #Source, only the key column is needed for the join.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Const SQL As String = "CREATE TABLE [#Source] (" &
                                "[LocationID] BIGINT)"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Both bulk paths call this from Finally; DROP TABLE raises an error if #Source does not exist
    ''' on the connection.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Const SQL As String = "DROP TABLE [#Source]"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Column names match #Source and are used by the name-based bulk copy mappings; the
    ''' DataTable's own name plays no part in the copy.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable

        Dim dtTable As New DataTable("eaLocation")
        With dtTable.Columns
            .Add("LocationID", GetType(Long))
            .Add("SiteID", GetType(Long))
            .Add("LocationName", GetType(String))
            .Add("LocationDescription", GetType(String))
            .Add("LocationNotes", GetType(String))
            .Add("LocationIsActive", GetType(Boolean))
            .Add("LocationGuid", GetType(Guid))
        End With
        Return dtTable

    End Function

    ''' <summary>
    ''' Holds only the key column, matching the delete form of #Source.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable

        Dim dtTable As New DataTable("eaLocation")
        With dtTable.Columns
            .Add("LocationID", GetType(Long))
        End With
        Return dtTable

    End Function

    ''' <summary>
    ''' Creates a record using the fields at the data reader's current position.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlClient.SqlCommand) As DbLocation

        ' Reads at most one row; when the query returns none, the return value stays Nothing and
        ' LoadByID passes that on to its caller.
        Using drReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()

            Try

                If drReader.Read() Then LoadFromCommand = New DbLocation(drReader)

            Finally

                drReader.Close()

            End Try

        End Using

    End Function

    ''' <summary>
    ''' Creates a collection of records using the fields at the data reader's current position.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlClient.SqlCommand) As Generic.List(Of DbLocation)

        ' The list is created before reading, so a query with no rows returns an empty list.
        LoadFromCommandList = New List(Of DbLocation)

        Using drReader As SqlClient.SqlDataReader = scCommand.ExecuteReader()

            Try

                Do While drReader.Read()
                    ' Each row becomes a new record that is marked as stored and clean.
                    LoadFromCommandList.Add(New DbLocation(drReader))
                Loop

            Finally

                drReader.Close()

            End Try

        End Using

    End Function

#End Region

#Region "Command Factory"

    ''' <summary>
    ''' Builds a typed parameter with its value already set; the name must match a placeholder in
    ''' the SQL it is added to.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter(strName, sdtType) With {.Value = objValue}

    End Function

    ''' <summary>
    ''' Builds the SELECT with the fixed column order that Ordinals relies on. Where and sort
    ''' entries are inserted as raw SQL text, so values must be passed in parameters, not written
    ''' into these strings.
    ''' </summary>
    Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlClient.SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strSQL As String = "SELECT [LocationID], [SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive], [LocationGuid]" & vbNewLine &
                               "FROM [eaLocation]"

        ' Each condition is wrapped in parentheses and joined with AND; {"[A] = @A", "[B] = @B"}
        ' becomes WHERE ([A] = @A) AND ([B] = @B), split over two lines. Nothing or an empty array
        ' adds no WHERE clause.
        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then strSQL &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        ' Sort entries are joined with commas; {"[LocationName]", "[SiteID] DESC"} gives ORDER BY
        ' [LocationName], [SiteID] DESC.
        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then strSQL &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)

        CreateSelect = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        ' The parameter objects are attached to this command, and a SqlParameter can belong to
        ' only one command's collection at a time.
        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then CreateSelect.Parameters.AddRange(aspParams)

    End Function

    ''' <summary>
    ''' Inserts every column except LocationID, which the table generates, captures the new key
    ''' through OUTPUT into a table variable, and selects it back as the command's single result.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strSQL As String = "DECLARE @Output TABLE([LocationID] BIGINT);" & vbNewLine &
                               "INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive], [LocationGuid])" & vbNewLine &
                               "OUTPUT INSERTED.[LocationID] INTO @Output" & vbNewLine &
                               "VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive, @LocationGuid);" & vbNewLine &
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        ' Parameters are added at the positions SetParamsInsert fills, from 0 for SiteID to 5 for
        ' LocationGuid; NVarChar without a size lets the provider size each value.
        With scCommand.Parameters
            .Add("@SiteID", SqlDbType.BigInt)
            .Add("@LocationName", SqlDbType.NVarChar)
            .Add("@LocationDescription", SqlDbType.NVarChar)
            .Add("@LocationNotes", SqlDbType.NVarChar)
            .Add("@LocationIsActive", SqlDbType.Bit)
            .Add("@LocationGuid", SqlDbType.UniqueIdentifier)
        End With
        Return scCommand

    End Function

    ''' <summary>
    ''' Updates every non-key column of the row that matches LocationID, even when the new values
    ''' equal the stored ones.
    ''' </summary>
    Private Shared Function CreateUpdate(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strSQL As String = "UPDATE [eaLocation]" & vbNewLine &
                               "SET [SiteID] = @SiteID, [LocationName] = @LocationName, [LocationDescription] = @LocationDescription, [LocationNotes] = @LocationNotes, [LocationIsActive] = @LocationIsActive, [LocationGuid] = @LocationGuid" & vbNewLine &
                               "WHERE ([LocationID] = @LocationID)"

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        ' Position 0 is the key, and SetParamsUpdate relies on this order.
        With scCommand.Parameters
            .Add("@LocationID", SqlDbType.BigInt)
            .Add("@SiteID", SqlDbType.BigInt)
            .Add("@LocationName", SqlDbType.NVarChar)
            .Add("@LocationDescription", SqlDbType.NVarChar)
            .Add("@LocationNotes", SqlDbType.NVarChar)
            .Add("@LocationIsActive", SqlDbType.Bit)
            .Add("@LocationGuid", SqlDbType.UniqueIdentifier)
        End With
        Return scCommand

    End Function

    ''' <summary>
    ''' Deletes a single row by key; SetParamsDelete fills parameter position 0.
    ''' </summary>
    Private Shared Function CreateDelete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strSQL As String = "DELETE FROM [eaLocation]" & vbNewLine &
                               "WHERE [LocationID] = @LocationID"

        Dim scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT
        With scCommand.Parameters
            .Add("@LocationID", SqlDbType.BigInt)
        End With
        Return scCommand

    End Function

    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        'Output table

        Dim strSQL As String = "DECLARE @Output TABLE([LocationID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine

        'Merge statement

        strSQL &= "MERGE INTO [eaLocation] AS d" & vbNewLine &
                  "USING [#Source] AS s" & vbNewLine &
                  "ON (d.[LocationID] = s.[LocationID])" & vbNewLine

        'Partition fields

        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbNewLine

        'Insert

        If blnInsert Then

            ' A source row whose key matches no table row is inserted with a generated key; new
            ' records carry 0, so they land here unless a table row has key 0.
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSQL &= "    THEN INSERT ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive], [LocationGuid])" & vbNewLine
            strSQL &= "    VALUES (s.[SiteID], s.[LocationName], s.[LocationDescription], s.[LocationNotes], s.[LocationIsActive], s.[LocationGuid])" & vbNewLine

        End If

        'Delete

        If blnDelete Then

            ' A table row with no matching source row is deleted. With partition fields, only rows
            ' whose partition columns equal the same-named parameters can be deleted; without
            ' them, any row in the table can be.
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbNewLine Else strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            strSQL &= "    THEN DELETE" & vbNewLine

        End If

        'Update 

        If blnUpdate Then

            ' The update branch fires only when at least one column differs, with NULL treated as
            ' equal to NULL and different from any value. For LocationName with d NULL and s 'A',
            ' both equality tests are false, so the NOT yields true and the row is updated.
            ' COLLATE DATABASE_DEFAULT lets strings from the temp table, which take the tempdb
            ' collation, be compared with the table's strings without a collation conflict.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[SiteID] IS NOT NULL AND s.[SiteID] IS NOT NULL AND d.[SiteID] = s.[SiteID]) OR (d.[SiteID] IS NULL AND s.[SiteID] IS NULL))) OR (NOT ((d.[LocationName] IS NOT NULL AND s.[LocationName] IS NOT NULL AND d.[LocationName] COLLATE DATABASE_DEFAULT = s.[LocationName] COLLATE DATABASE_DEFAULT) OR (d.[LocationName] IS NULL AND s.[LocationName] IS NULL))) OR (NOT ((d.[LocationDescription] IS NOT NULL AND s.[LocationDescription] IS NOT NULL AND d.[LocationDescription] COLLATE DATABASE_DEFAULT = s.[LocationDescription] COLLATE DATABASE_DEFAULT) OR (d.[LocationDescription] IS NULL AND s.[LocationDescription] IS NULL))) OR (NOT ((d.[LocationNotes] IS NOT NULL AND s.[LocationNotes] IS NOT NULL AND d.[LocationNotes] COLLATE DATABASE_DEFAULT = s.[LocationNotes] COLLATE DATABASE_DEFAULT) OR (d.[LocationNotes] IS NULL AND s.[LocationNotes] IS NULL))) OR (NOT ((d.[LocationIsActive] IS NOT NULL AND s.[LocationIsActive] IS NOT NULL AND d.[LocationIsActive] = s.[LocationIsActive]) OR (d.[LocationIsActive] IS NULL AND s.[LocationIsActive] IS NULL))) OR (NOT ((d.[LocationGuid] IS NOT NULL AND s.[LocationGuid] IS NOT NULL AND d.[LocationGuid] = s.[LocationGuid]) OR (d.[LocationGuid] IS NULL AND s.[LocationGuid] IS NULL))))" & vbNewLine
            ' Every non-key column is copied from the source row.
            strSQL &= "    THEN UPDATE SET d.[SiteID] = s.[SiteID], d.[LocationName] = s.[LocationName], d.[LocationDescription] = s.[LocationDescription], d.[LocationNotes] = s.[LocationNotes], d.[LocationIsActive] = s.[LocationIsActive], d.[LocationGuid] = s.[LocationGuid]" & vbNewLine

        End If

        'Output

        strSQL &= "OUTPUT INSERTED.[LocationID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        ' Returns the captured rows in the column order ProcessMerge reads: key, action, source
        ' index. For deleted rows, both INSERTED.[LocationID] and s.[__RecordIndex__] are NULL.
        strSQL &= "SELECT * FROM @Output"

        'Return command

        Return New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

    End Function

    ''' <summary>
    ''' Deletes every table row whose key appears in #Source; keys with no matching row are ignored.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As SqlClient.SqlCommand

        Dim strSQL As String = "DELETE d" & vbNewLine &
                               "FROM [eaLocation] d" & vbNewLine &
                               "INNER JOIN [#Source] s ON d.[LocationID] = s.[LocationID]"

        Return New SqlClient.SqlCommand(strSQL, scConnection, stTransaction) With
            {
                .CommandTimeout = SQLTIMEOUT
            }

    End Function

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills the insert parameters by position, in the order CreateInsert added them; the key is
    ''' not sent.
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_lngSiteID
        scCommand.Parameters(1).Value = m_strLocationName
        scCommand.Parameters(2).Value = m_strLocationDescription
        scCommand.Parameters(3).Value = m_strLocationNotes
        scCommand.Parameters(4).Value = m_blnLocationIsActive
        scCommand.Parameters(5).Value = m_gLocationGuid

    End Sub

    ''' <summary>
    ''' Position 0 is the key used in the WHERE clause, followed by the six columns in the order of
    ''' CreateUpdate.
    ''' </summary>
    Protected Sub SetParamsUpdate(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_lngLocationID
        scCommand.Parameters(1).Value = m_lngSiteID
        scCommand.Parameters(2).Value = m_strLocationName
        scCommand.Parameters(3).Value = m_strLocationDescription
        scCommand.Parameters(4).Value = m_strLocationNotes
        scCommand.Parameters(5).Value = m_blnLocationIsActive
        scCommand.Parameters(6).Value = m_gLocationGuid

    End Sub

    Protected Sub SetParamsDelete(ByVal scCommand As SqlClient.SqlCommand)

        scCommand.Parameters(0).Value = m_lngLocationID

    End Sub

    ''' <summary>
    ''' Writes the record into a DataTable row by position, in the column order of
    ''' CreateBulkMergeTable; the key is included so the MERGE can match existing rows.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)

        drRow(0) = m_lngLocationID
        drRow(1) = m_lngSiteID
        drRow(2) = m_strLocationName
        drRow(3) = m_strLocationDescription
        drRow(4) = m_strLocationNotes
        drRow(5) = m_blnLocationIsActive
        drRow(6) = m_gLocationGuid

    End Sub

    ''' <summary>
    ''' Only the key is needed for the delete join.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)

        drRow(0) = m_lngLocationID

    End Sub

#End Region

#Region "Asynchronous Functionality"

    ''' <summary>
    ''' Returning an awaited value inside the Using keeps the command alive until the read finishes;
    ''' the command is disposed after that.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of List(Of DbLocation))

        Using scSelect As SqlClient.SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

            Return Await LoadFromCommandListAsync(scSelect)

        End Using

    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the given key, as LoadByID does.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngLocationID As Long, ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of DbLocation)

        Using scSelect As SqlClient.SqlCommand = CreateSelect(New String() {"[LocationID] = @LocationID"}, {CreateParam("@LocationID", SqlDbType.BigInt, lngLocationID)}, Nothing, scConnection, stTransaction)

            Return Await LoadFromCommandAsync(scSelect)

        End Using

    End Function

    ''' <summary>
    ''' Makes the same decision as Save: insert when new, update when dirty, nothing otherwise; the
    ''' flags change only after the awaited command completes.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task

        If m_blnIsNew Then

            Using scInsert As SqlClient.SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scInsert)
                ' ExecuteScalarAsync yields the generated key from the final SELECT on @Output.
                LocationID = CLng(Await scInsert.ExecuteScalarAsync())
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf m_blnIsDirty Then

            Using scUpdate As SqlClient.SqlCommand = CreateUpdate(scConnection, stTransaction)

                SetParamsUpdate(scUpdate)
                Await scUpdate.ExecuteNonQueryAsync()
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Function

    ''' <summary>
    ''' Skips records that were never stored; the flags are not changed afterwards.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task

        If Not m_blnIsNew Then

            Using scDelete As SqlClient.SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scDelete)
                Await scDelete.ExecuteNonQueryAsync()

            End Using

        End If

    End Function

    ''' <summary>
    ''' Uses the same filter as Save: only new or dirty records are merged, and the delete branch
    ''' stays disabled.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Changes)

        Dim lstChanged As New Generic.LinkedList(Of DbLocation)

        For Each o In lstRecords
            If o.m_blnIsNew OrElse o.m_blnIsDirty Then lstChanged.AddLast(o)
        Next

        Return Await BulkMergeAsync(lstChanged.ToArray(), True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' As with Sync, every table row missing from the list is deleted, and an empty list empties
    ''' the table.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Changes)

        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

    End Function

    Public Shared Async Function DeleteAsync(ByVal lstRecords As Generic.List(Of DbLocation), ByVal scConnection As SqlClient.SqlConnection, Optional ByVal stTransaction As SqlClient.SqlTransaction = Nothing) As Task(Of Integer)

        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Follows the same sequence as BulkMerge. Creating the temp table, running the merge and
    ''' reading its output are awaited, while the upload and the drop run synchronously; Visual
    ''' Basic does not allow Await inside Finally, so the drop there is the synchronous call.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbLocation(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Changes)
        ' Holds the result across the Finally, because it is returned only after the temp table is
        ' dropped and the flags are cleared.
        Dim chResult As Changes

        'Create temp table

        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Try

            'Upload records to temp table

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            'Create bulk merge command

            Using scMerge As SqlClient.SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                'Execute command and process results

                chResult = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)

            End Using

        Finally

            'Drop temp table

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        'Clean dirty flags

        For Each o In atRecords
            ' As in BulkMerge, flags are cleared for every uploaded record, and only after the
            ' merge succeeded.
            o.m_blnIsNew = False
            o.m_blnIsDirty = False
        Next

        Return chResult
    End Function

    ''' <summary>
    ''' Async counterpart of BulkDelete; the bulk copy and the drop in Finally run synchronously.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbLocation(), ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Integer)
        ' Holds the count of deleted rows; it is declared outside the Try so it can be returned
        ' after the drop.
        Dim intResult As Integer

        'Create temp table

        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try

            'Upload records to temp table

            Using dtRecords As DataTable = CreateBulkDeleteTable()

                Dim drRow As DataRow

                For Each o In atRecords

                    drRow = dtRecords.NewRow()
                    o.SetRowDelete(drRow)
                    dtRecords.Rows.Add(drRow)

                Next

                Using bc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)

                    bc.DestinationTableName = "#Source"

                    For Each oColumn As DataColumn In dtRecords.Columns
                        bc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(oColumn.ColumnName, oColumn.ColumnName))
                    Next

                    bc.WriteToServer(dtRecords)

                End Using

            End Using

            'Create bulk delete command

            Using scDelete As SqlClient.SqlCommand = CreateBulkDelete(scConnection, stTransaction)

                'Execute the delete

                intResult = Await scDelete.ExecuteNonQueryAsync

            End Using

        Finally

            'Drop temp table

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        Return intResult
    End Function

    ''' <summary>
    ''' Reads the output the same way ProcessMerge does: column 2 indexes atRecords for inserts and
    ''' updates and is NULL for deletes, and column 1 is counted by action name.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbLocation(), ByVal scMerge As SqlClient.SqlCommand, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task(Of Changes)

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlClient.SqlDataReader = Await scMerge.ExecuteReaderAsync()

            Try

                Do While Await drReader.ReadAsync()

                    If Not drReader.IsDBNull(2) Then
                        atRecords(CInt(drReader(2))).LocationID = CLng(drReader(0))
                    End If

                    Select Case CStr(drReader(1)).ToLowerInvariant()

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

#Region "Database Functionality"

    ''' <summary>
    ''' Awaited version of CreateMergeSourceTempTable with the same columns; __RecordIndex__ must
    ''' stay IDENTITY(0, 1) so the record indexes line up.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task

        Const SQL As String = "CREATE TABLE [#Source] (" &
                                "[LocationID] BIGINT, " &
                                "[SiteID] BIGINT, " &
                                "[LocationName] NVARCHAR(MAX), " &
                                "[LocationDescription] NVARCHAR(MAX), " &
                                "[LocationNotes] NVARCHAR(MAX), " &
                                "[LocationIsActive] BIT, " &
                                "[LocationGuid] UNIQUEIDENTIFIER, " &
                                "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()

        End Using

    End Function

    ''' <summary>
    ''' Awaited version of CreateDeleteSourceTempTable; it creates a key-only #Source.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task

        Const SQL As String = "CREATE TABLE [#Source] (" &
                                "[LocationID] BIGINT)"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()

        End Using

    End Function

    ''' <summary>
    ''' Awaited version of DropSourceTempTable, with the same error when #Source is absent.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As Task

        Const SQL As String = "DROP TABLE [#Source]"

        Using scCommand As New SqlClient.SqlCommand(SQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()

        End Using

    End Function

    ''' <summary>
    ''' Creates a record using the fields at the data reader's current position.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlClient.SqlCommand) As Task(Of DbLocation)
        Dim atRecord As DbLocation

        ' Stays Nothing when the query returns no row.
        atRecord = Nothing

        Using drReader As SqlClient.SqlDataReader = Await scCommand.ExecuteReaderAsync()

            Try

                If Await drReader.ReadAsync() Then atRecord = New DbLocation(drReader)

            Finally

                drReader.Close()

            End Try

        End Using

        Return atRecord
    End Function

    ''' <summary>
    ''' Creates a collection of records using the fields at the data reader's current position.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlClient.SqlCommand) As Task(Of List(Of DbLocation))
        Dim atRecords As List(Of DbLocation)

        ' Created before reading, so a query with no rows returns an empty list.
        atRecords = New List(Of DbLocation)

        Using drReader As SqlClient.SqlDataReader = Await scCommand.ExecuteReaderAsync()

            Try

                Do While Await drReader.ReadAsync()
                    ' Each row becomes a record marked as stored and clean.
                    atRecords.Add(New DbLocation(drReader))
                Loop

            Finally

                drReader.Close()

            End Try

        End Using

        Return atRecords
    End Function

#End Region

#End Region

End Class
