' Maps rows of the eaRegion table to DbRegion objects and writes them back, either one object at a
' time or in bulk. Loading goes through CreateSelect and a data reader whose column order the
' Ordinals constants follow. Single saves choose between an INSERT and an UPDATE using the
' m_blnIsNew and m_blnIsDirty flags that the property setters and Save maintain. Bulk saves, syncs
' and deletes copy the records into a session temp table named #Source with SqlBulkCopy, run one
' MERGE or joined DELETE against it, then drop the table, so each bulk call needs an open
' connection and, when given, a transaction on that same connection. The public load, save, sync
' and delete methods each have an Async counterpart built the same way.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.ComponentModel

#End Region

''' <summary>
''' Implementing INotifyPropertyChanged lets bound controls see edits. Whether Save writes anything
''' for an existing record depends on the dirty flag those same setters raise.
''' </summary>
Public Class DbRegion : Implements INotifyPropertyChanged

#Region " Constants "

    ''' <summary>
    ''' CommandTimeout is measured in seconds, so every SqlCommand built in this class may run for
    ''' up to 30000 seconds before it times out.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

#End Region

#Region " Private Members "

    ''' <summary>
    ''' Identity value from the database. It is 0 for a record made with the parameterless
    ''' constructor until Save or a bulk merge writes the generated ID back.
    ''' </summary>
    Private m_lngRegionID As Long
    Private m_strRegionName As String
    Private m_strRegionDescription As String
    Private m_strRegionNote As String
    Private m_blnRegionIsActive As Boolean
    Private m_gRegionGuid As System.Guid

    ''' <summary>
    ''' True only for objects built with the parameterless constructor, because the reader
    ''' constructor leaves it False. Save, SaveAsync and the bulk merges clear it once the row
    ''' exists.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every setter except RegionID and cleared after a successful insert, update or bulk
    ''' merge. An unchanged loaded record is skipped by Save and by the bulk Save filter.
    ''' </summary>
    Private m_blnIsDirty As Boolean

#End Region

#Region " Public Properties "

    Public Property RegionID() As Long
        Get
            Return m_lngRegionID
        End Get
        Set(ByVal value As Long)
            ' Object.Equals compares the boxed values, so assigning the current ID again raises no
            ' event. This setter never marks the record dirty, so storing the identity returned by
            ' an insert leaves the record clean.
            If Not Object.Equals(m_lngRegionID, value) Then

                m_lngRegionID = value
                RaisePropertyChanged("RegionID")

            End If
        End Set
    End Property

    Public Property RegionName() As String
        Get
            Return m_strRegionName
        End Get
        Set(ByVal value As String)
            ' Object.Equals compares string contents and treats Nothing and Nothing as equal, so
            ' setting the same text again neither dirties the record nor raises PropertyChanged.
            ' Nothing versus an empty string counts as a change.
            If Not Object.Equals(m_strRegionName, value) Then

                m_strRegionName = value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionName")

            End If
        End Set
    End Property

    Public Property RegionDescription() As String
        Get
            Return m_strRegionDescription
        End Get
        Set(ByVal value As String)
            If Not Object.Equals(m_strRegionDescription, value) Then

                m_strRegionDescription = value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionDescription")

            End If
        End Set
    End Property

    Public Property RegionNote() As String
        Get
            Return m_strRegionNote
        End Get
        Set(ByVal value As String)
            If Not Object.Equals(m_strRegionNote, value) Then

                m_strRegionNote = value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionNote")

            End If
        End Set
    End Property

    Public Property RegionIsActive() As Boolean
        Get
            Return m_blnRegionIsActive
        End Get
        Set(ByVal value As Boolean)
            ' Same guard as the other setters: only a real change from True to False or back marks
            ' the record dirty.
            If Not Object.Equals(m_blnRegionIsActive, value) Then

                m_blnRegionIsActive = value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionIsActive")

            End If
        End Set
    End Property

    Public Property RegionGuid() As System.Guid
        Get
            Return m_gRegionGuid
        End Get
        Set(ByVal value As System.Guid)
            ' Guid is a value type, so Object.Equals compares the two values, not references.
            If Not Object.Equals(m_gRegionGuid, value) Then

                m_gRegionGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("RegionGuid")

            End If
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' A record built this way is treated as new: Save inserts it, and Delete sends nothing until
    ''' it has been saved.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        m_blnIsNew = True

    End Sub

    ''' <summary>
    ''' Reads by fixed ordinal, so the reader must return its columns in the order CreateSelect
    ''' lists them. Fields are assigned directly, so no PropertyChanged fires and the record starts
    ''' clean and not new.
    ''' </summary>
    Protected Sub New(ByVal drReader As System.Data.SqlClient.SqlDataReader)

        MyBase.New()

        m_lngRegionID = drReader.Item(Ordinals.RegionID)
        m_strRegionName = drReader.Item(Ordinals.RegionName)
        m_strRegionDescription = drReader.Item(Ordinals.RegionDescription)
        m_strRegionNote = drReader.Item(Ordinals.RegionNote)
        m_blnRegionIsActive = drReader.Item(Ordinals.RegionIsActive)
        m_gRegionGuid = drReader.Item(Ordinals.RegionGuid)

    End Sub

#End Region

#Region " Property Changed Notification "

    ' Part of implementing INotifyPropertyChanged, so we can bind the data directly to controls and
    ' automatically handle the dirty flag when a underlying property has changed.

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called by the setters and, through RegionID, by Save and ProcessMerge when they write back
    ''' an identity. Handlers receive this object as sender.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))

    End Sub

#End Region

#Region " Parameter Population "

    ''' <summary>
    ''' Parameters are set by position, so their order must match the Add calls in CreateInsert:
    ''' name, description, note, active flag, guid. A Nothing string is sent as DBNull so the column
    ''' gets NULL, while an empty string is sent as empty text.
    ''' </summary>
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)

        scCommand.Parameters(0).Value = If(CObj(m_strRegionName), DBNull.Value)
        scCommand.Parameters(1).Value = If(CObj(m_strRegionDescription), DBNull.Value)
        scCommand.Parameters(2).Value = If(CObj(m_strRegionNote), DBNull.Value)
        scCommand.Parameters(3).Value = m_blnRegionIsActive
        scCommand.Parameters(4).Value = m_gRegionGuid

    End Sub

    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)

        scCommand.Parameters(0).Value = m_lngRegionID
        scCommand.Parameters(1).Value = If(CObj(m_strRegionName), DBNull.Value)
        scCommand.Parameters(2).Value = If(CObj(m_strRegionDescription), DBNull.Value)
        scCommand.Parameters(3).Value = If(CObj(m_strRegionNote), DBNull.Value)
        scCommand.Parameters(4).Value = m_blnRegionIsActive
        scCommand.Parameters(5).Value = m_gRegionGuid

    End Sub

    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)

        scCommand.Parameters(0).Value = m_lngRegionID

    End Sub

    ''' <summary>
    ''' Fills a row of the table from CreateBulkMergeTable by column position, RegionID first. A new
    ''' record contributes RegionID 0, which the MERGE treats as unmatched unless a row with ID 0
    ''' exists.
    ''' </summary>
    Protected Sub SetRowMerge(ByVal drRow As DataRow)

        drRow(0) = m_lngRegionID
        drRow(1) = m_strRegionName
        drRow(2) = m_strRegionDescription
        drRow(3) = m_strRegionNote
        drRow(4) = m_blnRegionIsActive
        drRow(5) = m_gRegionGuid

    End Sub

    ''' <summary>
    ''' Only the key is needed, because CreateBulkDelete joins on RegionID alone.
    ''' </summary>
    Protected Sub SetRowDelete(ByVal drRow As DataRow)

        drRow(0) = m_lngRegionID

    End Sub

#End Region

#Region " Data Access "

    ''' <summary>
    ''' Builds a SELECT with no WHERE or ORDER BY, so rows come back in whatever order the server
    ''' chooses. An empty table yields an empty list, never Nothing.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, _
                                   Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbRegion)

        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using

    End Function

    ''' <summary>
    ''' The ID is sent as a BigInt parameter rather than spliced into the SQL. Returns Nothing when
    ''' no row has that ID, and only the first row if several match.
    ''' </summary>
    Public Shared Function LoadByID(ByVal lngRegionID As Long, _
                                    ByVal scConnection As SqlConnection, _
                                    Optional ByVal stTransaction As SqlTransaction = Nothing) As DbRegion

        Using scCommand As SqlCommand = CreateSelect(New String() {"[RegionID] = @RegionID"}, _
                                                     New SqlParameter() {CreateParam("@RegionID", SqlDbType.BigInt, lngRegionID)}, _
                                                     Nothing, _
                                                     scConnection, _
                                                     stTransaction)
            Return LoadFromCommand(scCommand)
        End Using

    End Function

    Public Sub Save(ByVal scConnection As SqlConnection, _
                    Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' New records always insert, even if no property was set. Existing records write only when
        ' dirty, so calling Save on an unchanged loaded record sends nothing.
        If (m_blnIsNew) Then
            ' Insert

            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scCommand)

                ' ExecuteScalar returns the first column of the first row, which is the identity
                ' captured by OUTPUT in CreateInsert. The Object result is converted to Long on
                ' assignment.
                RegionID = scCommand.ExecuteScalar
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf (m_blnIsDirty) Then
            ' Update

            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                SetParamsUpdate(scCommand)

                ' Every column is rewritten from the fields, keyed by RegionID. The affected row
                ' count is not read.
                scCommand.ExecuteNonQuery()
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Sub

    Public Sub Delete(ByVal scConnection As SqlConnection, _
                      Optional ByVal stTransaction As SqlTransaction = Nothing)

        ' A new record has no row yet, so nothing is sent. After the delete, the new and dirty
        ' flags keep their current values.
        If (Not m_blnIsNew) Then
            ' Delete

            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scCommand)

                scCommand.ExecuteNonQuery()

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Only new or dirty records go to the merge, and delete is disabled, so rows absent from the
    ''' list stay in the table. A record edited back to its stored values is still sent but is not
    ''' counted, because the MERGE updates only rows whose columns differ.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbRegion), _
                     ByVal scConnection As SqlConnection, _
                     Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        Dim dbRecord As DbRegion
        Dim llstRecords As New LinkedList(Of DbRegion)

        For Each dbRecord In lstRecords
            If (dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty) Then
                llstRecords.AddLast(dbRecord)
            End If
        Next

        ' Pass through all the records and do a bulk update
        Return BulkMerge(llstRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Sends every record with delete enabled, so any table row whose RegionID is not in the list
    ''' is deleted. An empty list therefore removes every row of eaRegion.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbRegion), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

        ' Update and save as with insert any records in the database that have been modified or created.
        ' Delete any records in the database missing in our collection.
        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Deletes by RegionID for every record in the list, regardless of its flags. The result is the
    ''' number of rows the DELETE removed, so IDs not present in the table add nothing to the count.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbRegion), _
                                  ByVal scConnection As SqlConnection, _
                                  Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer

        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

#End Region

#Region " Master SQL Sting Functions "

    ''' <summary>
    ''' The temp table is created before the Try, so if creation fails there is nothing to drop.
    ''' Once it exists, the Finally drops it even when the upload or MERGE fails, letting the next
    ''' bulk call on this connection create #Source again.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords() As DbRegion, _
                                      ByVal blnInsert As Boolean, _
                                      ByVal blnUpdate As Boolean, _
                                      ByVal blnDelete As Boolean, _
                                      ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As Changes

        CreateMergeSourceTempTable(scConnection, stTransaction)

        Dim chgChanges As Changes

        Try

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                chgChanges = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)

            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        ' Clear all the dirty flags depending on what action we just performed.
        Dim dbRecord As DbRegion
        ' Reached only when the merge completed, so an exception leaves the flags set and the same
        ' records are sent again on a retry. Every record passed in is cleared, including ones the
        ' MERGE left untouched.
        For Each dbRecord In atRecords
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return chgChanges

    End Function

    ''' <summary>
    ''' Follows the same create, upload, execute and drop sequence as BulkMerge. Here #Source holds
    ''' only RegionID, and there is no record index because nothing flows back to the objects.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords() As DbRegion, _
                                       ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction) As Integer

        Dim drRow As DataRow
        Dim dbRecord As DbRegion
        Dim intDeleted As Integer

        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try

            Using dtTable As DataTable = CreateBulkDeleteTable()

                For Each dbRecord In atRecords
                    drRow = dtTable.NewRow
                    dbRecord.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next

                Using scBulkCopy As New SqlBulkCopy(scConnection,
                                                    SqlBulkCopyOptions.Default,
                                                    stTransaction)

                    ' A name starting with # is a session temp table visible only on this
                    ' connection, which is why every step must share scConnection and
                    ' stTransaction.
                    scBulkCopy.DestinationTableName = "#Source"

                    ' Mapping columns by name keeps the copy correct even if the DataTable and the
                    ' temp table list their columns in different orders.
                    For Each dcColumn As DataColumn In dtTable.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtTable)

                End Using

            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' ExecuteNonQuery returns the number of eaRegion rows the joined DELETE removed.
                intDeleted = scDelete.ExecuteNonQuery
            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        Return intDeleted

    End Function

    ''' <summary>
    ''' Each output row holds the RegionID, the action and the record index. Delete rows have no
    ''' source row, so their index and inserted ID are NULL and only the counters change. Insert and
    ''' update rows write the database ID back into the matching array element.
    ''' </summary>
    Private Shared Function ProcessMerge(ByVal atRecords() As DbRegion, _
                                         ByVal scMerge As SqlCommand, _
                                         ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction) As Changes

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader

            Try
                Do While drReader.Read

                    ' Suppose record A (ID 7) and new record B (ID 0) were uploaded in that order,
                    ' so B has index 1. The output row (42, INSERT, 1) sets B.RegionID to 42,
                    ' while (7, UPDATE, 0) reassigns A its unchanged ID and raises no event.
                    If (Not drReader.IsDBNull(2)) Then

                        ' Get the index of the original source record that the identity was applied to. This is done using the __RecordIndex__ column that we added in our bulk 
                        ' update procedures. Since we used an identity in our temp table, we have the index by which to map the record to.
                        atRecords(drReader(2)).RegionID = drReader(0)

                    End If

                    ' $action yields upper-case words, so the text is lower-cased before the
                    ' comparison. Any other value matches no Case and is not counted.
                    Select Case CStr(drReader(1)).ToLowerInvariant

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

        ' The Changes constructor computes Total from the three counts.
        Return New Changes(intInserted, intUpdated, intDeleted)

    End Function

#End Region

#Region " Bridging SQL Methods "

    ''' <summary>
    ''' Rows are added in array order, and ProcessMerge relies on the server numbering them from 0
    ''' in that same order through the IDENTITY column. The DataTable has no __RecordIndex__ column,
    ''' and with the default copy options the server generates it.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbRegion, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim drRow As DataRow
        Dim dbRecord As DbRegion

        Using dtTable As DataTable = CreateBulkMergeTable()

            For Each dbRecord In atRecords
                drRow = dtTable.NewRow
                dbRecord.SetRowMerge(drRow)
                dtTable.Rows.Add(drRow)
            Next

            Using scBulkCopy As New SqlBulkCopy(scConnection,
                                                SqlBulkCopyOptions.Default,
                                                stTransaction)

                scBulkCopy.DestinationTableName = "#Source"

                For Each dcColumn As DataColumn In dtTable.Columns
                    scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                scBulkCopy.WriteToServer(dtTable)

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' VARCHAR(MAX) columns accept text of any length from the DataTable. __RecordIndex__ numbers
    ''' rows from 0 as they arrive, giving the array position that ProcessMerge uses to find each
    ''' record.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL = strSQL & "[RegionID] BIGINT, "
        strSQL = strSQL & "[RegionName] VARCHAR(MAX), "
        strSQL = strSQL & "[RegionDescription] VARCHAR(MAX), "
        strSQL = strSQL & "[RegionNote] VARCHAR(MAX), "
        strSQL = strSQL & "[RegionIsActive] BIT, "
        strSQL = strSQL & "[RegionGuid] UNIQUEIDENTIFIER, "
        strSQL = strSQL & "[__RecordIndex__] BIGINT IDENTITY(0, 1)"
        strSQL = strSQL & ")"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Only the key column is needed for the joined delete.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL = strSQL & "[RegionID] BIGINT"
        strSQL = strSQL & ")"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Must run on the connection that created #Source, because the temp table belongs to that
    ''' session. The bulk methods call it from their Finally blocks.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Column names must match the #Source columns because the bulk copy maps by name. The
    ''' DataTable's own name plays no part in the copy.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable

        Dim dtTable As DataTable

        ' Create a table that represents our data and has the correct naming conventions
        dtTable = New DataTable("eaRegion")

        With dtTable.Columns
            .Add("RegionID", GetType(Long))
            .Add("RegionName", GetType(String))
            .Add("RegionDescription", GetType(String))
            .Add("RegionNote", GetType(String))
            .Add("RegionIsActive", GetType(Boolean))
            .Add("RegionGuid", GetType(System.Guid))
        End With

        Return dtTable

    End Function

    Private Shared Function CreateBulkDeleteTable() As DataTable

        Dim dtTable As DataTable

        ' Create a table that represents our data and has the correct naming conventions
        dtTable = New DataTable("eaRegion")

        With dtTable.Columns
            .Add("RegionID", GetType(Long))
        End With

        Return dtTable

    End Function

#End Region

#Region " Object Creation Methods "

    ''' <summary>
    ''' Reads at most one row and returns Nothing when the result is empty. The reader is closed in
    ''' Finally, before the Using disposes it.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbRegion

        Dim dbRecord As DbRegion = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader()

            Try

                If (drReader.Read()) Then
                    dbRecord = New DbRegion(drReader)
                End If

            Finally

                drReader.Close()

            End Try

        End Using

        Return dbRecord

    End Function

    ''' <summary>
    ''' Builds one DbRegion per row through the reader constructor, so each one starts clean and not
    ''' new.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbRegion)

        Dim lstRecords As New List(Of DbRegion)()

        Using drReader As SqlDataReader = scCommand.ExecuteReader()

            Try

                Do While (drReader.Read())
                    lstRecords.Add(New DbRegion(drReader))
                Loop

            Finally

                drReader.Close()

            End Try

        End Using

        Return lstRecords

    End Function

#End Region

#Region " SQL Generation Methods "

    ''' <summary>
    ''' The SQL type is set explicitly rather than inferred from objValue.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, _
                                           ByVal sdtType As System.Data.SqlDbType, _
                                           ByVal objValue As Object) As SqlParameter

        Dim spParam As SqlParameter

        spParam = New SqlParameter(strName, sdtType)
        spParam.Value = objValue

        Return spParam

    End Function

    Protected Shared Function CreateSelect(ByVal astrWhere() As String, _
                                           ByVal aspParams() As SqlParameter, _
                                           ByVal astrSort() As String, _
                                           ByVal scConnection As SqlConnection, _
                                           ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Pretty printing selecting the data
        Dim strSQL As String = "SELECT [RegionID], [RegionName], [RegionDescription], [RegionNote], [RegionIsActive], [RegionGuid]" & vbNewLine &
                               "FROM [eaRegion]"

        If ((Not astrWhere Is Nothing) AndAlso _
            (astrWhere.Length > 0)) Then
            strSQL &= vbNewLine + "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        End If

        If ((Not astrSort Is Nothing) AndAlso _
            (astrSort.Length > 0)) Then
            strSQL &= vbNewLine + "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' Nothing or an empty array adds no parameters. The caller owns the returned command, and
        ' the Load methods dispose it with Using.
        If ((Not aspParams Is Nothing) AndAlso _
            (aspParams.Length > 0)) Then

            scCommand.Parameters.AddRange(aspParams)

        End If

        Return scCommand

    End Function

    ''' <summary>
    ''' OUTPUT captures the new identity into a table variable, and the final SELECT returns it as
    ''' the single value ExecuteScalar reads. Sending OUTPUT INTO a table variable is accepted even
    ''' when the target table has enabled triggers, where a bare OUTPUT clause is rejected.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Pretty printing inserting the data
        Dim strSQL As String = "DECLARE @Output TABLE([RegionID] BIGINT);" & vbNewLine & _
                               "INSERT INTO [eaRegion] ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive], [RegionGuid])" & vbNewLine & _
                               "OUTPUT INSERTED.[RegionID] INTO @Output" & vbNewLine & _
                               "VALUES (@RegionName, @RegionDescription, @RegionNote, @RegionIsActive, @RegionGuid);" & vbNewLine & _
                               "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' VarChar without a size lets the provider size each value from its content.
        ' SetParamsInsert fills these by position, so the order of these Add calls matters.
        With scCommand.Parameters

            .Add("@RegionName", SqlDbType.VarChar)
            .Add("@RegionDescription", SqlDbType.VarChar)
            .Add("@RegionNote", SqlDbType.VarChar)
            .Add("@RegionIsActive", SqlDbType.Bit)
            .Add("@RegionGuid", SqlDbType.UniqueIdentifier)

        End With

        Return scCommand

    End Function

    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Pretty printing updating the data
        Dim strSQL As String = "UPDATE [eaRegion]" & vbNewLine & _
                               "SET [RegionName] = @RegionName, [RegionDescription] = @RegionDescription, [RegionNote] = @RegionNote, [RegionIsActive] = @RegionIsActive, [RegionGuid] = @RegionGuid" & vbNewLine & _
                               "WHERE ([RegionID] = @RegionID)"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' The order must match SetParamsUpdate, which puts RegionID at position 0.
        With scCommand.Parameters

            .Add("@RegionID", SqlDbType.BigInt)
            .Add("@RegionName", SqlDbType.VarChar)
            .Add("@RegionDescription", SqlDbType.VarChar)
            .Add("@RegionNote", SqlDbType.VarChar)
            .Add("@RegionIsActive", SqlDbType.Bit)
            .Add("@RegionGuid", SqlDbType.UniqueIdentifier)

        End With

        Return scCommand

    End Function

    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction) As SqlCommand

        ' Pretty printing deleting the data
        Dim strSQL As String = "DELETE FROM [eaRegion]" & vbNewLine & _
                               "WHERE [RegionID] = @RegionID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        With scCommand.Parameters

            .Add("@RegionID", SqlDbType.BigInt)

        End With

        Return scCommand

    End Function

    ''' <summary>
    ''' Builds a MERGE from #Source into eaRegion matched on RegionID, with each flag adding one
    ''' WHEN clause. BulkMerge and BulkMergeAsync both pass Nothing for astrPartitionFields, so
    ''' neither partition branch is used by them. With partition fields, matching also needs equal
    ''' values in those columns, and deletion is limited to rows whose column equals a parameter
    ''' named after the field.
    ''' </summary>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, _
                                            ByVal blnUpdate As Boolean, _
                                            ByVal blnDelete As Boolean, _
                                            ByVal astrPartitionFields() As String, _
                                            ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String = "DECLARE @Output TABLE([RegionID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & _
                               "MERGE INTO [eaRegion] AS d" & vbNewLine & _
                               "USING [#Source] AS s" & vbNewLine & _
                               "ON (d.[RegionID] = s.[RegionID])" & vbNewLine
        If (Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0) Then
            strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d." & "[" & strField & "]" & " = " & "s." & "[" & strField & "]").ToArray) & ")" & vbNewLine
        End If

        ' New records carry RegionID 0, so they land in this clause unless a row with ID 0 exists.
        ' The insert omits RegionID so the table generates it.
        If (blnInsert) Then
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSQL &= "    THEN INSERT ([RegionName], [RegionDescription], [RegionNote], [RegionIsActive], [RegionGuid])" & vbNewLine
            strSQL &= "    VALUES (s.[RegionName], s.[RegionDescription], s.[RegionNote], s.[RegionIsActive], s.[RegionGuid])" & vbNewLine
        End If

        ' Any table row whose RegionID is absent from #Source is deleted. Its output row has NULL
        ' for the INSERTED column and for the source index.
        If (blnDelete) Then
            If (Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0) Then
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d." & "[" & strField & "]" & " = " & "@" & strField).ToArray) & ")" & vbNewLine
            Else
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSQL &= "    THEN DELETE" & vbNewLine
        End If

        If (blnUpdate) Then
            ' Each column comparison counts NULL against NULL as equal, so the update runs only
            ' when some column truly differs, and unchanged rows produce no output row. For
            ' example, a stored RegionName of NULL against a source 'North' fails both equality
            ' branches, so NOT(...) is true and the row is updated. COLLATE DATABASE_DEFAULT gives
            ' both sides one collation, because #Source lives in tempdb and may default to a
            ' different one.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[RegionName] IS NOT NULL AND s.[RegionName] IS NOT NULL AND d.[RegionName] COLLATE DATABASE_DEFAULT = s.[RegionName] COLLATE DATABASE_DEFAULT) OR (d.[RegionName] IS NULL AND s.[RegionName] IS NULL))) OR (NOT ((d.[RegionDescription] IS NOT NULL AND s.[RegionDescription] IS NOT NULL AND d.[RegionDescription] COLLATE DATABASE_DEFAULT = s.[RegionDescription] COLLATE DATABASE_DEFAULT) OR (d.[RegionDescription] IS NULL AND s.[RegionDescription] IS NULL))) OR (NOT ((d.[RegionNote] IS NOT NULL AND s.[RegionNote] IS NOT NULL AND d.[RegionNote] COLLATE DATABASE_DEFAULT = s.[RegionNote] COLLATE DATABASE_DEFAULT) OR (d.[RegionNote] IS NULL AND s.[RegionNote] IS NULL))) OR (NOT ((d.[RegionIsActive] IS NOT NULL AND s.[RegionIsActive] IS NOT NULL AND d.[RegionIsActive] = s.[RegionIsActive]) OR (d.[RegionIsActive] IS NULL AND s.[RegionIsActive] IS NULL))) OR (NOT ((d.[RegionGuid] IS NOT NULL AND s.[RegionGuid] IS NOT NULL AND d.[RegionGuid] = s.[RegionGuid]) OR (d.[RegionGuid] IS NULL AND s.[RegionGuid] IS NULL))))" & vbNewLine
            strSQL &= "    THEN UPDATE SET d.[RegionName] = s.[RegionName], d.[RegionDescription] = s.[RegionDescription], d.[RegionNote] = s.[RegionNote], d.[RegionIsActive] = s.[RegionIsActive], d.[RegionGuid] = s.[RegionGuid]" & vbNewLine
        End If

        ' Output the results so we can keep track of each row that has been modified
        strSQL &= "OUTPUT INSERTED.[RegionID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine

        ' Selecting the results so they will be returned when executing the command for record processing
        strSQL &= "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        ' Return the full Merge command.
        Return scCommand

    End Function

    ''' <summary>
    ''' Deletes only rows whose RegionID appears in #Source. IDs with no matching row are ignored.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, _
                                             ByVal stTransaction As SqlTransaction) As SqlCommand

        Dim strSQL As String

        strSQL = "DELETE d" & vbNewLine & _
                 "FROM [eaRegion] d" & vbNewLine & _
                 "INNER JOIN [#Source] s ON d.[RegionID] = s.[RegionID]"

        ' Create the final command
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.CommandTimeout = SQLTIMEOUT

        Return scCommand

    End Function

#End Region

#Region " Nested Classes "

    ''' <summary>
    ''' Positions of the columns in the SELECT list of CreateSelect, used by the reader constructor.
    ''' Changing that list requires changing these values.
    ''' </summary>
    Protected NotInheritable Class Ordinals

        Public Const RegionID As Integer = 0
        Public Const RegionName As Integer = 1
        Public Const RegionDescription As Integer = 2
        Public Const RegionNote As Integer = 3
        Public Const RegionIsActive As Integer = 4
        Public Const RegionGuid As Integer = 5

        ' Prevents direct creation of this class.
        Private Sub New()

        End Sub

    End Class

#End Region

#Region " Changes Structure "

    ''' <summary>
    ''' Counts of MERGE actions, with Total fixed at construction. For example, 2 inserts, 1 update
    ''' and 0 deletes give Total 3. The fields are public, so a later edit to one count does not
    ''' change Total.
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

#Region " Asynchronous Access "

    ''' <summary>
    ''' Same query as LoadAll. The Await sits inside the Using, so the command stays alive until the
    ''' reads finish.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection,
                                              Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbRegion))

        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using

    End Function

    ''' <summary>
    ''' Same parameterised lookup as LoadByID, and it likewise returns Nothing when no row matches.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(ByVal lngRegionID As Long,
                                               ByVal scConnection As SqlConnection,
                                               Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbRegion)

        Using scCommand As SqlCommand = CreateSelect(New String() {"[RegionID] = @RegionID"}, New SqlParameter() {CreateParam("@RegionID", SqlDbType.BigInt, lngRegionID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using

    End Function

    ''' <summary>
    ''' Same decision as Save: insert when new, update when dirty, otherwise send nothing.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection,
                                    Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        If (m_blnIsNew) Then
            ' Insert

            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)

                SetParamsInsert(scCommand)

                ' The awaited Object is converted to Long on assignment, as in Save, and the
                ' setter raises PropertyChanged without dirtying the record.
                RegionID = Await scCommand.ExecuteScalarAsync
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        ElseIf (m_blnIsDirty) Then
            ' Update

            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)

                SetParamsUpdate(scCommand)

                Await scCommand.ExecuteNonQueryAsync
                m_blnIsNew = False
                m_blnIsDirty = False

            End Using

        End If

    End Function

    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection,
                                      Optional ByVal stTransaction As SqlTransaction = Nothing) As Task

        ' As in Delete, a record never saved sends no command, and the flags are left as they are.
        If (Not m_blnIsNew) Then
            ' Delete

            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)

                SetParamsDelete(scCommand)

                Await scCommand.ExecuteNonQueryAsync

            End Using

        End If

    End Function

    ''' <summary>
    ''' Same filtering as the synchronous bulk Save: only new or dirty records reach the merge, and
    ''' nothing is deleted.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbRegion),
                                           ByVal scConnection As SqlConnection,
                                           Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        Dim dbRecord As DbRegion
        Dim llstRecords As New LinkedList(Of DbRegion)

        For Each dbRecord In lstRecords
            If (dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty) Then
                llstRecords.AddLast(dbRecord)
            End If
        Next

        ' Pass through all the records and do a bulk update
        Return Await BulkMergeAsync(llstRecords.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' As with Sync, any table row missing from lstRecords is deleted, including every row when the
    ''' list is empty.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbRegion),
                                           ByVal scConnection As SqlConnection,
                                           Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

        ' Update and save as with insert any records in the database that have been modified or created
        ' Delete any records in the database missing in our collection.
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

    End Function

    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbRegion),
                                             ByVal scConnection As SqlConnection,
                                             Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)

        ' Returns the count of rows removed by the joined DELETE, as the synchronous Delete
        ' overload does.
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)

    End Function

#End Region

#Region " Master SQL Sting Functions "

    ''' <summary>
    ''' Mirrors BulkMerge. Creating the temp table and reading the merge output are awaited, while
    ''' the upload through UploadMergeRecordsToTemp and the drop in Finally run synchronously.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbRegion,
                                                 ByVal blnInsert As Boolean,
                                                 ByVal blnUpdate As Boolean,
                                                 ByVal blnDelete As Boolean,
                                                 ByVal scConnection As SqlConnection,
                                                 ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Dim chgChanges As Changes

        Try

            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)

                chgChanges = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)

            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        ' Clear all the dirty flags depending on what action we just performed.
        Dim dbRecord As DbRegion
        ' As in BulkMerge, reached only if the merge completed without an exception.
        For Each dbRecord In atRecords
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next

        Return chgChanges

    End Function

    ''' <summary>
    ''' Mirrors BulkDelete with an awaited table creation and delete. The bulk copy itself runs
    ''' through the synchronous WriteToServer.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbRegion,
                                                  ByVal scConnection As SqlConnection,
                                                  ByVal stTransaction As SqlTransaction) As Task(Of Integer)

        Dim drRow As DataRow
        Dim dbRecord As DbRegion
        Dim intDeleted As Integer

        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try

            Using dtTable As DataTable = CreateBulkDeleteTable()

                For Each dbRecord In atRecords
                    drRow = dtTable.NewRow
                    dbRecord.SetRowDelete(drRow)
                    dtTable.Rows.Add(drRow)
                Next

                Using scBulkCopy As New SqlBulkCopy(scConnection,
                                                    SqlBulkCopyOptions.Default,
                                                    stTransaction)

                    scBulkCopy.DestinationTableName = "#Source"

                    For Each dcColumn As DataColumn In dtTable.Columns
                        scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulkCopy.WriteToServer(dtTable)

                End Using

            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The awaited result is the number of rows the joined DELETE removed.
                intDeleted = Await scDelete.ExecuteNonQueryAsync
            End Using

        Finally

            DropSourceTempTable(scConnection, stTransaction)

        End Try

        Return intDeleted

    End Function

    ''' <summary>
    ''' Same output handling as ProcessMerge, reading rows with ReadAsync.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbRegion,
                                                    ByVal scMerge As SqlCommand,
                                                    ByVal scConnection As SqlConnection,
                                                    ByVal stTransaction As SqlTransaction) As Task(Of Changes)

        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync

            Try

                Do While Await drReader.ReadAsync

                    ' Delete rows carry a NULL index, so only insert and update rows write a
                    ' RegionID back.
                    If (Not drReader.IsDBNull(2)) Then

                        ' Get the index of the original source record that the identity was applied to. This is done using the __RecordIndex__ column that we added in our bulk update procedures. 
                        ' Since we used an identity in our temp table, we have the index by which to map the record to.

                        atRecords(drReader(2)).RegionID = drReader(0)

                    End If

                    Select Case CStr(drReader(1)).ToLowerInvariant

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

#End Region

#Region " Bridging SQL Methods "

    ''' <summary>
    ''' Same layout as CreateMergeSourceTempTable, including the zero-based __RecordIndex__
    ''' identity. Both must stay in step with the columns of CreateBulkMergeTable.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL += "[RegionID] BIGINT, "
        strSQL += "[RegionName] VARCHAR(MAX), "
        strSQL += "[RegionDescription] VARCHAR(MAX), "
        strSQL += "[RegionNote] VARCHAR(MAX), "
        strSQL += "[RegionIsActive] BIT, "
        strSQL += "[RegionGuid] UNIQUEIDENTIFIER, "
        strSQL += "[__RecordIndex__] BIGINT IDENTITY(0, 1)"
        strSQL += ")"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync

        End Using

    End Function

    ''' <summary>
    ''' Holds only RegionID, matching the single column of CreateBulkDeleteTable.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Dim strSQL As String

        strSQL = "CREATE TABLE [#Source] ("
        strSQL = strSQL & "[RegionID] BIGINT"
        strSQL = strSQL & ")"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync

        End Using

    End Function

    ''' <summary>
    ''' Drops #Source on the connection whose session created it.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task

        Dim strSQL As String

        strSQL = "DROP TABLE [#Source]"

        Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)

            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync

        End Using

    End Function

#End Region

#Region " Object Creation Methods "

    ''' <summary>
    ''' Reads only the first row, as LoadFromCommand does, and returns Nothing when the query yields
    ''' no rows.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbRegion)

        Dim dbRecord As DbRegion = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

            Try

                If (Await drReader.ReadAsync) Then

                    dbRecord = New DbRegion(drReader)

                End If

            Finally

                drReader.Close()

            End Try

        End Using

        Return dbRecord

    End Function

    ''' <summary>
    ''' Returns an empty list when there are no rows. Each item is built by the reader constructor,
    ''' so it starts clean and not new.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbRegion))

        Dim lstRecords As New List(Of DbRegion)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

            Try

                Do While Await drReader.ReadAsync

                    lstRecords.Add(New DbRegion(drReader))

                Loop

            Finally

                drReader.Close()

            End Try

        End Using

        Return lstRecords

    End Function

#End Region

End Class
