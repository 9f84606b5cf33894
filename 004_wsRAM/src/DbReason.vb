' Maps rows of the eaReason table to objects that track whether they are new or edited, and moves
' them to and from SQL Server one row at a time or in bulk. Rows are read through CreateSelect and
' the reader-based constructor, which reads columns at the positions fixed by Ordinals. A
' single-row Save picks an INSERT or an UPDATE from the new and dirty flags. List operations
' bulk-copy rows into a session temp table named #Source, run one MERGE or DELETE against it, then
' drop it, so every step of a bulk call must use the same open connection and transaction. The
' async methods repeat the same flow with awaited database calls.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbReason
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raised only when a setter receives a value different from the stored one, so bound clients
    ''' are not notified of assignments that change nothing.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#Region " Private Variables "

    ''' <summary>
    ''' CommandTimeout is measured in seconds, so each command built here may run for up to 30000
    ''' seconds, about eight hours and twenty minutes, before the client stops waiting.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    'Member variables
    Private m_lngReasonID As Long
    Private m_strReasonDescription As String
    Private m_intReasonNo As Integer
    Private m_gReasonGuid As System.Guid

    'Internal
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' m_blnIsNew is True only for objects built with the parameterless constructor. m_blnIsDirty
    ''' is set by the ReasonDescription, ReasonNo and ReasonGuid setters but not by ReasonID, so
    ''' changing only the ID leaves an existing record clean and Save skips it. Both flags are
    ''' cleared after a successful single Save or bulk merge.
    ''' </summary>
    Private m_blnIsDirty As Boolean

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Written back by Save and the merge routines with the identity the database returns. Because
    ''' setting it does not mark the record dirty, it acts as the key that locates the row rather
    ''' than as a value to be written.
    ''' </summary>
    Public Overloads Property ReasonID() As Long
        Get
            Return m_lngReasonID
        End Get
        Set(lngValue As Long)
            ' Object.Equals boxes both values and compares them, so assigning the current value
            ' again raises no event.
            If Object.Equals(m_lngReasonID, lngValue) = False Then
                m_lngReasonID = lngValue
                Me.RaisePropertyChanged("ReasonID")
            End If
        End Set
    End Property

    Public Overloads Property ReasonDescription() As String
        Get
            Return m_strReasonDescription
        End Get
        Set(strValue As String)
            ' Object.Equals treats Nothing as equal only to Nothing and compares strings
            ' ordinally, so changing an empty string to Nothing counts as a change and marks the
            ' record dirty.
            If Object.Equals(m_strReasonDescription, strValue) = False Then
                m_strReasonDescription = strValue
                m_blnIsDirty = True
                Me.RaisePropertyChanged("ReasonDescription")
            End If
        End Set
    End Property

    Public Overloads Property ReasonNo() As Integer
        Get
            Return m_intReasonNo
        End Get
        Set(intValue As Integer)
            If Object.Equals(m_intReasonNo, intValue) = False Then
                m_intReasonNo = intValue
                m_blnIsDirty = True
                Me.RaisePropertyChanged("ReasonNo")
            End If
        End Set
    End Property

    Public Overloads Property ReasonGuid() As System.Guid
        Get
            Return m_gReasonGuid
        End Get
        Set(gValue As Guid)
            If Object.Equals(m_gReasonGuid, gValue) = False Then
                m_gReasonGuid = gValue
                m_blnIsDirty = True
                Me.RaisePropertyChanged("ReasonGuid")
            End If
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Only this constructor marks the object as new, so its first Save inserts instead of
    ''' updating; ReasonID stays 0 until the insert returns an identity.
    ''' </summary>
    Public Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Reads the four columns by the Ordinals positions, which must match the SELECT list in
    ''' CreateSelect. Fields are written directly, so no PropertyChanged fires, and both flags stay
    ''' False, which treats the object as a clean existing row.
    ''' </summary>
    Protected Sub New(drReader As SqlDataReader)
        m_lngReasonID = drReader(Ordinals.ReasonID)
        m_strReasonDescription = drReader(Ordinals.ReasonDescription)
        m_intReasonNo = drReader(Ordinals.ReasonNo)
        m_gReasonGuid = drReader(Ordinals.ReasonGuid)
    End Sub

#End Region

#Region " Base Methods "

    ''' <summary>
    ''' Protected so derived classes can notify for their own properties; handlers run synchronously
    ''' on the calling thread before this returns.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Fills parameters by position, so the order here must match the Add calls in CreateInsert:
    ''' description, number, guid. ReasonID is left out because the database assigns it.
    ''' </summary>
    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_strReasonDescription
        scCommand.Parameters(1).Value = m_intReasonNo
        scCommand.Parameters(2).Value = m_gReasonGuid
    End Sub

    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngReasonID
        scCommand.Parameters(1).Value = m_strReasonDescription
        scCommand.Parameters(2).Value = m_intReasonNo
        scCommand.Parameters(3).Value = m_gReasonGuid
    End Sub

    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngReasonID
    End Sub

    ''' <summary>
    ''' Writes columns by index in the order CreateBulkMergeTable declares them. A new record sends
    ''' ReasonID 0, which the MERGE treats as unmatched and inserts, unless a stored row has ID 0.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        drRow(0) = m_lngReasonID
        drRow(1) = m_strReasonDescription
        drRow(2) = m_intReasonNo
        drRow(3) = m_gReasonGuid
    End Sub

    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(0) = m_lngReasonID
    End Sub

    ''' <summary>
    ''' Passing Nothing for filters, parameters and sort yields an unfiltered, unordered SELECT, so
    ''' the list order is whatever SQL Server returns.
    ''' </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbReason)
        Using cmSelect As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(cmSelect)
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has the ID; LoadFromCommand reads only the first row returned.
    ''' </summary>
    Public Shared Function LoadByID(lngReasonID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbReason
        Using cmSelect As SqlCommand = CreateSelect({"[ReasonID] = @ReasonID"}, {CreateParam("@ReasonID", SqlDbType.BigInt, lngReasonID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(cmSelect)
        End Using
    End Function

    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        'If new, exec insert and set new identity
        'If existing and dirty, exec update
        'If neither, don't do anything
        If m_blnIsNew Then
            Using cmInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(cmInsert)
                ' ExecuteScalar returns the first column of the first row, here the ReasonID
                ' captured by OUTPUT. It arrives as Object and is converted to Long on assignment,
                ' and setting it through the property raises PropertyChanged for ReasonID.
                Me.ReasonID = cmInsert.ExecuteScalar()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using cmUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(cmUpdate)
                cmUpdate.ExecuteNonQuery()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        'If existing, exec delete
        'If new, don't do anything
        If m_blnIsNew = False Then
            Using cmDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(cmDelete)
                ' The object's new and dirty flags are not changed by a delete.
                cmDelete.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Example: of five records, two new and one dirty, three rows are uploaded. Clean records are
    ''' not sent, so they are neither updated nor counted. An empty selection still creates and
    ''' drops #Source and runs the MERGE, returning zero counts.
    ''' </summary>
    Public Shared Function Save(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        'Process only new, or existing dirty records
        Dim lnkSaved As New LinkedList(Of DbReason)
        For Each dbRecord As DbReason In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                lnkSaved.AddLast(dbRecord)
            End If
        Next dbRecord

        ' Insert and update are on and delete is off, so rows in eaReason that are absent from the
        ' list are kept.
        Return BulkMerge(lnkSaved.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' No partition fields are passed, so every eaReason row whose ID is not in the list is
    ''' deleted, and an empty list empties the table. All records are sent, but the MERGE updates
    ''' only matched rows whose values differ.
    ''' </summary>
    Public Shared Function Sync(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        'Process all records and delete extras
        Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the number of eaReason rows removed. IDs that are not in the table, including 0 from
    ''' unsaved records, add nothing. The records' flags are left as they are.
    ''' </summary>
    Public Shared Function Delete(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        'Process all records and delete
        Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' #Source is created before the Try, so a failed create does not lead to a DROP of a table
    ''' that was never made. Once it exists, the Finally drops it even if the upload or the merge
    ''' throws, freeing the fixed name for the next bulk call on this connection.
    ''' </summary>
    Private Shared Function BulkMerge(atRecords As DbReason(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Dim csChanges As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using cmMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                csChanges = ProcessMerge(atRecords, cmMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        ' Reached only when the merge succeeded. After an exception the flags keep their values,
        ' so a retry resends the same records.
        For Each dbRecord As DbReason In atRecords
            'Records are no longer new or dirty
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next dbRecord
        Return csChanges
    End Function

    ''' <summary>
    ''' Follows the same create, upload, run and drop sequence as BulkMerge, but #Source holds only
    ''' ReasonID. The affected-row count is returned from inside the Try, and the Finally drop still
    ''' runs before the caller receives it.
    ''' </summary>
    Private Shared Function BulkDelete(atRecords As DbReason(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Dim rowSource As DataRow
            Using tblSource As DataTable = CreateBulkDeleteTable()
                'Load source data table
                For Each dbRecord As DbReason In atRecords
                    rowSource = tblSource.NewRow()
                    dbRecord.SetRowDelete(rowSource)
                    tblSource.Rows.Add(rowSource)
                Next dbRecord
                'Bulk upload to temp
                Using bcUpload As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    ' The # prefix marks a session-local temp table; the bulk copy reaches it
                    ' because it uses the same connection and transaction that created it.
                    bcUpload.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In tblSource.Columns
                        ' Columns are mapped by name, so the DataTable's column names must equal
                        ' those of #Source.
                        bcUpload.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next dcColumn
                    bcUpload.WriteToServer(tblSource)
                End Using
            End Using
            Using cmDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return cmDelete.ExecuteNonQuery()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    Private Shared Function ProcessMerge(atRecords As DbReason(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer
        Using drReader As SqlDataReader = scMerge.ExecuteReader()
            Try
                While drReader.Read()
                    'If there is an record index, set the ID in the array
                    If drReader.IsDBNull(2) = False Then
                        ' Deleted rows have no source row, so their index is NULL and they are
                        ' skipped here; their ReasonID column is NULL too.
                        atRecords(drReader(2)).ReasonID = drReader(0)
                    End If
                    ' SQL Server reports $action in upper case, and lowering it lets the Case
                    ' labels match.
                    Select Case CStr(drReader(1)).ToLowerInvariant()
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
    ''' Rows are added in array order, and __RecordIndex__ counts from 0 in steps of 1, so
    ''' ProcessMerge relies on that index being the record's position in atRecords. Only the four
    ''' mapped columns are written, so the identity column fills itself.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbReason(), scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim rowSource As DataRow
        Using tblSource As DataTable = CreateBulkMergeTable()
            For Each dbRecord As DbReason In atRecords
                rowSource = tblSource.NewRow()
                dbRecord.SetRowMerge(rowSource)
                tblSource.Rows.Add(rowSource)
            Next
            Using bcUpload As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                bcUpload.DestinationTableName = "#Source"
                For Each dcColumn As DataColumn In tblSource.Columns
                    bcUpload.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next dcColumn
                bcUpload.WriteToServer(tblSource)
            End Using
        End Using
    End Sub

    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSql As String
        ' NVARCHAR(MAX) accepts descriptions of any length. Because the name is fixed, a second
        ' create on the same connection fails until the earlier #Source has been dropped.
        strSql = "CREATE TABLE [#Source] ([ReasonID] BIGINT, [ReasonDescription] NVARCHAR(MAX), [ReasonNo] INT, [ReasonGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using cmCreateSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmCreateSource.CommandTimeout = SQLTIMEOUT
            cmCreateSource.ExecuteNonQuery()
        End Using
    End Sub

    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSql As String
        ' Holds only the keys to delete, matching CreateBulkDeleteTable.
        strSql = "CREATE TABLE [#Source] ([ReasonID] BIGINT)"
        Using cmCreateSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmCreateSource.CommandTimeout = SQLTIMEOUT
            cmCreateSource.ExecuteNonQuery()
        End Using
    End Sub

    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim strSql As String
        ' Called from Finally blocks so the temp table never outlives a bulk call that created it.
        strSql = "DROP TABLE [#Source]"
        Using cmDropSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmDropSource.CommandTimeout = SQLTIMEOUT
            cmDropSource.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function CreateBulkMergeTable() As DataTable
        ' The DataTable's own name is not used by the bulk copy, which targets #Source; only the
        ' column names and types matter.
        Dim tblSource As New DataTable("eaReason")
        tblSource.Columns.Add("ReasonID", GetType(Long))
        tblSource.Columns.Add("ReasonDescription", GetType(String))
        tblSource.Columns.Add("ReasonNo", GetType(Integer))
        tblSource.Columns.Add("ReasonGuid", GetType(System.Guid))
        Return tblSource
    End Function

    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim tblSource As New DataTable("eaReason")
        tblSource.Columns.Add("ReasonID", GetType(Long))
        Return tblSource
    End Function

    ''' <summary>
    ''' Reads at most one row, so a command that returns several rows yields only the first, and a
    ''' command that returns none yields Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbReason
        Dim dbRecord As DbReason = Nothing
        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                If drReader.Read() Then dbRecord = New DbReason(drReader)
            Finally
                drReader.Close()
            End Try
        End Using
        Return dbRecord
    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when the command returns no rows.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbReason)
        Dim lstRecords As New List(Of DbReason)
        Using drReader As SqlDataReader = scCommand.ExecuteReader()
            Try
                While drReader.Read()
                    lstRecords.Add(New DbReason(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using
        Return lstRecords
    End Function

    ''' <summary>
    ''' Assigns to the function name, VB's implicit return variable, so the parameter built here is
    ''' the result.
    ''' </summary>
    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        CreateParam = New SqlParameter(strName, sdtType)
        CreateParam.Value = objValue
    End Function

    ''' <summary>
    ''' Each filter is wrapped in parentheses and joined with AND, so {"a = 1", "b = 2 OR c = 3"}
    ''' becomes WHERE (a = 1) AND (b = 2 OR c = 3), which keeps an OR inside one filter from
    ''' spreading to the others. Filter and sort text is pasted into the SQL as given, so values
    ''' belong in aspParams.
    ''' </summary>
    Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(), astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String
        Dim cmSelect As SqlCommand
        ' This column order defines the Ordinals positions that the reader constructor uses.
        strSql = "SELECT [ReasonID], [ReasonDescription], [ReasonNo], [ReasonGuid]" & vbNewLine & _
                 "FROM [eaReason]"
        'Add filters
        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            strSql &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        End If
        'Add sorting
        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            strSql &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
        End If
        'Create command
        cmSelect = New SqlCommand(strSql, scConnection, stTransaction)
        cmSelect.CommandTimeout = SQLTIMEOUT
        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then cmSelect.Parameters.AddRange(aspParams)
        Return cmSelect
    End Function

    ''' <summary>
    ''' OUTPUT INTO a table variable followed by a SELECT returns the new identity as a one-row
    ''' result. Unlike a bare OUTPUT clause, SQL Server accepts this form when the target table has
    ''' enabled triggers.
    ''' </summary>
    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String
        Dim cmInsert As SqlCommand
        strSql = "DECLARE @Output TABLE([ReasonID] BIGINT);" & vbNewLine & _
                 "INSERT INTO [eaReason] ([ReasonDescription], [ReasonNo], [ReasonGuid])" & vbNewLine & _
                 "OUTPUT INSERTED.[ReasonID] INTO @Output" & vbNewLine & _
                 "VALUES (@ReasonDescription, @ReasonNo, @ReasonGuid);" & vbNewLine & _
                 "SELECT * FROM @Output"
        'Create command and params
        cmInsert = New SqlCommand(strSql, scConnection, stTransaction)
        cmInsert.CommandTimeout = SQLTIMEOUT
        With cmInsert.Parameters
            ' Added without values; SetParamsInsert fills them by position, so reordering these
            ' Add calls would put values into the wrong columns.
            .Add("@ReasonDescription", SqlDbType.NVarChar)
            .Add("@ReasonNo", SqlDbType.Int)
            .Add("@ReasonGuid", SqlDbType.UniqueIdentifier)
        End With
        Return cmInsert
    End Function

    ''' <summary>
    ''' Overwrites all three data columns of the row with the given ID; an ID that has no row
    ''' updates zero rows without an error, and Save ignores the count.
    ''' </summary>
    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSQl As String
        Dim cmUpdate As SqlCommand
        strSql = "UPDATE [eaReason]" & vbNewLine & _
                 "SET [ReasonDescription] = @ReasonDescription, [ReasonNo] = @ReasonNo, [ReasonGuid] = @ReasonGuid" & vbNewLine & _
                 "WHERE ([ReasonID] = @ReasonID)"
        'Create command and params
        cmUpdate = New SqlCommand(strSql, scConnection, stTransaction)
        cmUpdate.CommandTimeout = SQLTIMEOUT
        With cmUpdate.Parameters
            .Add("@ReasonID", SqlDbType.BigInt)
            .Add("@ReasonDescription", SqlDbType.NVarChar)
            .Add("@ReasonNo", SqlDbType.Int)
            .Add("@ReasonGuid", SqlDbType.UniqueIdentifier)
        End With
        Return cmUpdate
    End Function

    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String
        Dim cmDelete As SqlCommand
        strSql = "DELETE FROM [eaReason]" & vbNewLine & _
                 "WHERE [ReasonID] = @ReasonID"
        'Create command and params
        cmDelete = New SqlCommand(strSql, scConnection, stTransaction)
        cmDelete.CommandTimeout = SQLTIMEOUT
        cmDelete.Parameters.Add("@ReasonID", SqlDbType.BigInt)
        Return cmDelete
    End Function

    ''' <summary>
    ''' Builds the MERGE text clause by clause from the flags. WHEN NOT MATCHED BY TARGET inserts
    ''' source rows with no stored ID, WHEN NOT MATCHED BY SOURCE deletes stored rows absent from
    ''' #Source, and WHEN MATCHED updates only when a column differs. BulkMerge and BulkMergeAsync
    ''' pass Nothing for the partition fields.
    ''' </summary>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String
        Dim cmMerge As SqlCommand
        strSql = _
            "DECLARE @Output TABLE([ReasonID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & _
            "MERGE INTO [eaReason] AS d" & vbNewLine & _
            "USING [#Source] AS s" & vbNewLine & _
            "ON (d.[ReasonID] = s.[ReasonID])" & vbNewLine
        'Partition
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Example: the fields {"Site"} append AND (d.[Site] = s.[Site]) to the ON condition,
            ' so a row matches only within the same partition value.
            strSql &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray()) & ")" & vbNewLine
        End If
        'Insert
        If blnInsert Then
            strSql &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSql &= "    THEN INSERT ([ReasonDescription], [ReasonNo], [ReasonGuid])" & vbNewLine
            strSql &= "    VALUES (s.[ReasonDescription], s.[ReasonNo], s.[ReasonGuid])" & vbNewLine
        End If
        'Delete
        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, the delete is narrowed to rows whose field equals a
                ' same-named @ parameter, as in AND (d.[Site] = @Site); without them, every
                ' unmatched target row qualifies.
                strSql &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray()) & ")" & vbNewLine
            Else : strSql &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSql &= "    THEN DELETE" & vbNewLine
        End If
        'Update
        If blnUpdate Then
            ' Each column test treats two NULLs as equal and a NULL against a value as different,
            ' which plain = cannot do because it yields UNKNOWN for NULL. Descriptions are
            ' compared under the database default collation because #Source columns take the
            ' tempdb collation. Matched rows where no column differs get no action, so they are
            ' neither written nor counted.
            strSql &= "WHEN MATCHED AND ((NOT ((d.[ReasonDescription] IS NOT NULL AND s.[ReasonDescription] IS NOT NULL AND d.[ReasonDescription] COLLATE DATABASE_DEFAULT = s.[ReasonDescription] COLLATE DATABASE_DEFAULT) OR (d.[ReasonDescription] IS NULL AND s.[ReasonDescription] IS NULL))) OR (NOT ((d.[ReasonNo] IS NOT NULL AND s.[ReasonNo] IS NOT NULL AND d.[ReasonNo] = s.[ReasonNo]) OR (d.[ReasonNo] IS NULL AND s.[ReasonNo] IS NULL))) OR (NOT ((d.[ReasonGuid] IS NOT NULL AND s.[ReasonGuid] IS NOT NULL AND d.[ReasonGuid] = s.[ReasonGuid]) OR (d.[ReasonGuid] IS NULL AND s.[ReasonGuid] IS NULL))))" & vbNewLine
            strSql &= "    THEN UPDATE SET d.[ReasonDescription] = s.[ReasonDescription], d.[ReasonNo] = s.[ReasonNo], d.[ReasonGuid] = s.[ReasonGuid]" & vbNewLine
        End If
        ' $action yields INSERT, UPDATE or DELETE for each affected row, and s.[__RecordIndex__]
        ' links each row to its array position for ProcessMerge.
        strSql &= "OUTPUT INSERTED.[ReasonID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
        strSql &= "SELECT * FROM @Output"
        cmMerge = New SqlCommand(strSql, scConnection, stTransaction)
        cmMerge.CommandTimeout = SQLTIMEOUT
        Return cmMerge
    End Function

    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String
        Dim cmDelete As SqlCommand
        strSql = _
            "DELETE d" & vbNewLine & _
            "FROM [eaReason] d" & vbNewLine & _
            "INNER JOIN [#Source] s ON d.[ReasonID] = s.[ReasonID]"
        cmDelete = New SqlCommand(strSql, scConnection, stTransaction)
        cmDelete.CommandTimeout = SQLTIMEOUT
        Return cmDelete
    End Function

#End Region

#Region " Ordinals "

    ''' <summary>
    ''' Column positions in the SELECT built by CreateSelect; the private constructor prevents
    ''' instances.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const ReasonID As Integer = 0
        Public Const ReasonDescription As Integer = 1
        Public Const ReasonNo As Integer = 2
        Public Const ReasonGuid As Integer = 3

        Private Sub New()
        End Sub

    End Class

#End Region

    ''' <summary>
    ''' Counts of rows that the MERGE reported for each action.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer

        Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
            ' Example: 2 inserts, 1 update and 0 deletes give Total 3. Total is computed once here
            ' and does not follow later changes to the other public fields.
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub

    End Structure

#Region " Async Methods "

    ''' <summary>
    ''' Return Await sits inside the Using, so the command is disposed only after the awaited read
    ''' has finished.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbReason))
        Using cmSelect As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(cmSelect)
        End Using
    End Function

    Public Shared Async Function LoadByIDAsync(lngReasonID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbReason)
        Using cmSelect As SqlCommand = CreateSelect({"[ReasonID] = @ReasonID"}, {CreateParam("@ReasonID", SqlDbType.BigInt, lngReasonID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(cmSelect)
        End Using
    End Function

    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        'If new, exec insert and set new identity
        'If existing and dirty, exec update
        'If neither, don't do anything
        If m_blnIsNew Then
            Using cmInsert As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(cmInsert)
                ' ExecuteScalarAsync also returns Object, which is converted to Long on
                ' assignment, as in Save.
                Me.ReasonID = Await cmInsert.ExecuteScalarAsync()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using cmUpdate As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(cmUpdate)
                Await cmUpdate.ExecuteNonQueryAsync()
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        'If existing, exec delete
        'If new, don't do anything
        If m_blnIsNew = False Then
            Using cmDelete As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(cmDelete)
                Await cmDelete.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Filters exactly as the synchronous Save does: only new or dirty records are uploaded.
    ''' </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        'Process only new, or existing dirty records
        Dim lnkSaved As New LinkedList(Of DbReason)
        For Each dbRecord As DbReason In lstRecords
            If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
                lnkSaved.AddLast(dbRecord)
            End If
        Next dbRecord

        Return Await BulkMergeAsync(lnkSaved.ToArray(), True, True, False, scConnection, stTransaction)
    End Function

    Public Shared Async Function SyncAsync(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        'Process all records and delete extras
        Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
    End Function

    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbReason), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        'Process all records and delete
        Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Follows the same order as BulkMerge, but the bulk upload and the DROP in Finally run
    ''' synchronously and block the calling thread. Only the temp table creation and the MERGE are
    ''' awaited.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(atRecords As DbReason(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim csChanges As Changes
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using cmMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                csChanges = Await ProcessMergeAsync(atRecords, cmMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        For Each dbRecord As DbReason In atRecords
            'Records are no longer new or dirty
            dbRecord.m_blnIsNew = False
            dbRecord.m_blnIsDirty = False
        Next dbRecord
        Return csChanges
    End Function

    ''' <summary>
    ''' The count is kept in intDeleted so the Finally drop runs before it is returned.
    ''' WriteToServer and the drop run synchronously here.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(atRecords As DbReason(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        Dim rowSource As DataRow
        Dim intDeleted As Integer
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Using tblSource As DataTable = CreateBulkDeleteTable()
                'Load source data table
                For Each dbRecord As DbReason In atRecords
                    rowSource = tblSource.NewRow()
                    dbRecord.SetRowDelete(rowSource)
                    tblSource.Rows.Add(rowSource)
                Next dbRecord
                'Bulk upload to temp
                Using bcUpload As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    bcUpload.DestinationTableName = "#Source"
                    For Each dcColumn As DataColumn In tblSource.Columns
                        bcUpload.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next dcColumn
                    bcUpload.WriteToServer(tblSource)
                End Using
            End Using
            Using cmDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intDeleted = Await cmDelete.ExecuteNonQueryAsync()
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        Return intDeleted
    End Function

    ''' <summary>
    ''' Uses the same column meanings and counting as ProcessMerge, with the execution and each row
    ''' read awaited.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(atRecords As DbReason(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer
        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync()
            Try
                While Await drReader.ReadAsync()
                    'If there is an record index, set the ID in the array
                    If drReader.IsDBNull(2) = False Then
                        atRecords(drReader(2)).ReasonID = drReader(0)
                    End If
                    Select Case CStr(drReader(1)).ToLowerInvariant()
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
    ''' Creates the same #Source shape as CreateMergeSourceTempTable, including the zero-based
    ''' __RecordIndex__ identity.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSql As String
        strSql = "CREATE TABLE [#Source] ([ReasonID] BIGINT, [ReasonDescription] NVARCHAR(MAX), [ReasonNo] INT, [ReasonGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using cmCreateSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmCreateSource.CommandTimeout = SQLTIMEOUT
            Await cmCreateSource.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Creates the same single-column #Source as CreateDeleteSourceTempTable.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSql As String
        strSql = "CREATE TABLE [#Source] ([ReasonID] BIGINT)"
        Using cmCreateSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmCreateSource.CommandTimeout = SQLTIMEOUT
            Await cmCreateSource.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Async counterpart of DropSourceTempTable; BulkMergeAsync and BulkDeleteAsync call the
    ''' synchronous version instead.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim strSql As String
        strSql = "DROP TABLE [#Source]"
        Using cmDropSource As New SqlCommand(strSql, scConnection, stTransaction)
            cmDropSource.CommandTimeout = SQLTIMEOUT
            Await cmDropSource.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Like LoadFromCommand, returns Nothing when no row is read and otherwise builds the object
    ''' from the first row only.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbReason)
        Dim dbRecord As DbReason = Nothing
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                If Await drReader.ReadAsync() Then dbRecord = New DbReason(drReader)
            Finally
                drReader.Close()
            End Try
        End Using
        Return dbRecord
    End Function

    ''' <summary>
    ''' Like LoadFromCommandList, returns an empty list when no rows come back.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbReason))
        Dim lstRecords As New List(Of DbReason)
        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
            Try
                While Await drReader.ReadAsync()
                    lstRecords.Add(New DbReason(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using
        Return lstRecords
    End Function

#End Region

End Class
