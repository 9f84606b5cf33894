' Maps rows of the eaCondition table to objects that track whether they are new or edited, and
' writes them back either one record at a time or in bulk. Single-record Save and Delete build
' parameterized INSERT, UPDATE or DELETE commands, and the SetParams helpers fill those commands'
' parameters by position. Bulk operations create a session temp table named #Source, copy the
' records into it with SqlBulkCopy, run a MERGE or a joined DELETE against it, and drop it in a
' Finally block. The MERGE returns each affected row together with its source row index, which
' ProcessMerge uses to write generated keys back onto the matching objects and to count inserts,
' updates and deletes. Each public load, save, sync and delete method has an Async twin that
' follows the same order of steps.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class DbCondition
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' CommandTimeout is measured in seconds, so each SqlCommand created in this class may run for
    ''' up to 30000 seconds before the client stops waiting.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    Private m_lngConditionID As Long
    Private m_strConditionDescription As String
    Private m_blnConditionIsActive As Boolean
    Private m_gConditionGuid As Guid
    ''' <summary>
    ''' True only for objects built with the public constructor. Save uses it to choose INSERT over
    ''' UPDATE, and Delete skips records that still carry it. Objects loaded through the reader
    ''' constructor leave it False.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by the description, active and guid setters. The instance Save reads it to decide
    ''' whether an UPDATE is needed, and the list Save reads it to pick which records to upload.
    ''' </summary>
    Private m_blnIsDirty As Boolean

    ''' <summary>
    ''' Setting the key raises PropertyChanged but does not mark the record dirty, so the key
    ''' assignments made after an insert or merge leave the record clean.
    ''' </summary>
    Public Property ConditionID As Long
        Get
            Return m_lngConditionID
        End Get
        Set(value As Long)
            If Not Object.Equals(m_lngConditionID, value) Then
                m_lngConditionID = value
                RaisePropertyChanged("ConditionID")
            End If
        End Set
    End Property

    Public Property ConditionDescription As String
        Get
            Return m_strConditionDescription
        End Get
        Set(value As String)
            ' Object.Equals treats two Nothing strings as equal and otherwise compares the text,
            ' so assigning the same description again neither dirties the record nor raises an
            ' event.
            If Not Object.Equals(m_strConditionDescription, value) Then
                m_strConditionDescription = value
                m_blnIsDirty = True
                RaisePropertyChanged("ConditionDescription")
            End If
        End Set
    End Property

    Public Property ConditionIsActive As Boolean
        Get
            Return m_blnConditionIsActive
        End Get
        Set(value As Boolean)
            If Not Object.Equals(m_blnConditionIsActive, value) Then
                m_blnConditionIsActive = value
                m_blnIsDirty = True
                RaisePropertyChanged("ConditionIsActive")
            End If
        End Set
    End Property

    Public Property ConditionGuid As Guid
        Get
            Return m_gConditionGuid
        End Get
        Set(value As Guid)
            If Not Object.Equals(m_gConditionGuid, value) Then
                m_gConditionGuid = value
                m_blnIsDirty = True
                RaisePropertyChanged("ConditionGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates a new DbCondition.
    ''' </summary>
    Public Sub New()
        ' Only records created here start out new. ConditionID stays 0 until Save or a bulk merge
        ' assigns the key generated by the database.
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Creates a new DbCondition loading the field values from the SqlDataReader.
    ''' </summary>
    ''' <param name="drReader">The SqlDataReader to load the record from.</param>
    Protected Sub New(drReader As SqlDataReader)
        ' Columns are read by the positions held in Ordinals, so the SELECT built by CreateSelect
        ' must keep listing them in that order. The fields are assigned directly rather than
        ' through the setters, so a loaded record raises no events and starts neither new nor
        ' dirty.
        m_lngConditionID = CLng(drReader(DbCondition.Ordinals.ConditionID))
        m_strConditionDescription = CStr(drReader(DbCondition.Ordinals.ConditionDescription))
        m_blnConditionIsActive = CBool(drReader(DbCondition.Ordinals.ConditionIsActive))
        m_gConditionGuid = DirectCast(drReader(DbCondition.Ordinals.ConditionGuid), Guid)
    End Sub

    Protected Sub RaisePropertyChanged(strPropertyName As String)
        ' Handlers receive this instance as the sender. When nothing is subscribed, RaiseEvent
        ' does nothing.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

#Region "Database Operations"

    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        ' Indexes follow the order in which CreateInsert adds its parameters: description, then
        ' active, then guid. The key is left out because the INSERT takes it from
        ' INSERTED.ConditionID instead of supplying it.
        scCommand.Parameters(0).Value = m_strConditionDescription
        scCommand.Parameters(1).Value = m_blnConditionIsActive
        scCommand.Parameters(2).Value = m_gConditionGuid
    End Sub

    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        ' Index 0 is @ConditionID, the key used in CreateUpdate's WHERE clause. Indexes 1 to 3
        ' follow that command's remaining parameter order.
        scCommand.Parameters(0).Value = m_lngConditionID
        scCommand.Parameters(1).Value = m_strConditionDescription
        scCommand.Parameters(2).Value = m_blnConditionIsActive
        scCommand.Parameters(3).Value = m_gConditionGuid
    End Sub

    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngConditionID
    End Sub

    Protected Sub SetRowMerge(drRow As DataRow)
        ' Positions match the columns created in CreateBulkMergeTable. The row is later copied to
        ' #Source by column name.
        drRow(0) = m_lngConditionID
        drRow(1) = m_strConditionDescription
        drRow(2) = m_blnConditionIsActive
        drRow(3) = m_gConditionGuid
    End Sub

    Protected Sub SetRowDelete(drRow As DataRow)
        ' Only the key is needed, because the joined DELETE in CreateBulkDelete matches on
        ' ConditionID alone.
        drRow(0) = m_lngConditionID
    End Sub

    ''' <summary>
    ''' Loads all records from the database.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="stTransaction">Active transaction (optional).</param>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbCondition)
        ' No filters and no sort are passed, so every row comes back in whatever order the server
        ' returns.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads a record by primary key from the database.
    ''' </summary>
    ''' <param name="lngConditionID">Primary Key to load record.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="stTransaction">Active transaction (optional).</param>
    ''' <returns>Record loaded.</returns>
    Public Shared Function LoadByID(lngConditionID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbCondition
        ' The key travels as a BigInt parameter rather than as inline text. When no row matches,
        ' LoadFromCommand returns Nothing.
        Using scCommand As SqlCommand = CreateSelect({"[ConditionID] = @ConditionID"}, {CreateParam("@ConditionID", SqlDbType.BigInt, lngConditionID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function

    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' New records are inserted and receive their generated key. Existing records are updated
        ' only when an edit has marked them dirty; otherwise no command is sent at all.
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' ExecuteScalar reads the first column of the first row, which here is the key
                ' selected from @Output in CreateInsert. Assigning it through the property raises
                ' PropertyChanged for any bound views.
                ConditionID = CLng(scCommand.ExecuteScalar)

                ' The flags are cleared only after the command succeeds, so an exception leaves
                ' the record marked for another attempt.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        Else
            If m_blnIsDirty Then
                Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scCommand)

                    scCommand.ExecuteNonQuery()

                    m_blnIsNew = False
                    m_blnIsDirty = False
                End Using
            End If
        End If
    End Sub

    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        ' A record that was never saved has no row to remove, so no command is sent for it.
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)

                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only new or dirty records are uploaded. For example, in a list of 10 where 2 were edited and
    ''' 1 was created, 3 rows go to #Source. Delete is disabled, so table rows missing from the list
    ''' stay in place.
    ''' </summary>
    Public Shared Function Save(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbCondition.Changes
        Dim objEntity As DbCondition
        Dim llUpdate As New LinkedList(Of DbCondition)

        For Each objEntity In lstRecords
            If objEntity.m_blnIsNew OrElse objEntity.m_blnIsDirty Then
                llUpdate.AddLast(objEntity)
            End If
        Next

        Return BulkMerge(llUpdate.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Every record is uploaded, and the MERGE also deletes table rows whose key is absent from the
    ''' list, so the table ends up mirroring the list. An empty list therefore removes every row in
    ''' the table.
    ''' </summary>
    Public Shared Function Sync(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbCondition.Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the number of table rows removed. This can be smaller than the list size when some
    ''' keys no longer exist in the table.
    ''' </summary>
    Public Shared Function Delete(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    Private Shared Function BulkMerge(atRecords() As DbCondition, blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As DbCondition.Changes
        ' The temp table is created before Try, so a failed CREATE skips the DROP in Finally. Once
        ' the table exists, Finally drops it even when the upload or merge fails, which keeps the
        ' name #Source free for the next bulk call on this connection.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Dim objChanges As DbCondition.Changes

        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                objChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Flags are reset only when the merge completes, because an exception raised inside Try
        ' skips this loop.
        For Each objRecord As DbCondition In atRecords
            objRecord.m_blnIsNew = False
            objRecord.m_blnIsDirty = False
        Next

        Return objChanges
    End Function

    Private Shared Function BulkDelete(atRecords() As DbCondition, scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        ' Same create-before-Try and drop-in-Finally pairing as BulkMerge, using the single-column
        ' key table.
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try
            Dim drDelete As DataRow

            Using dtDelete As DataTable = CreateBulkDeleteTable()
                For Each objDbCondition As DbCondition In atRecords
                    drDelete = dtDelete.NewRow()
                    objDbCondition.SetRowDelete(drDelete)
                    dtDelete.Rows.Add(drDelete)
                Next

                ' Passing stTransaction runs the copy inside the caller's transaction when one is
                ' given, alongside the DELETE that follows.
                Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBulk.DestinationTableName = "#Source"

                    ' Columns are mapped by name, so the copy fills only the ConditionID column of
                    ' #Source.
                    For Each dcColumn As DataColumn In dtDelete.Columns
                        scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulk.WriteToServer(dtDelete)
                End Using
            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' ExecuteNonQuery reports the rows removed by the join. Duplicate keys in the list
                ' still remove their target row only once.
                Return scDelete.ExecuteNonQuery
            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Reads the OUTPUT rows of the MERGE, writes generated or matched keys back onto the uploaded
    ''' records by index, and tallies each action into a Changes value.
    ''' </summary>
    Private Shared Function ProcessMerge(atRecords() As DbCondition, scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As DbCondition.Changes
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader

            Try
                Do While drReader.Read
                    ' Column 2 is s.[__RecordIndex__]. It is NULL for DELETE rows because no
                    ' source row exists, so only inserted and updated rows write a key back.
                    ' Example: an output row of (57, 'INSERT', 2) sets the key of atRecords(2) to
                    ' 57.
                    If Not drReader.IsDBNull(2) Then
                        atRecords(CInt(drReader(2))).ConditionID = CLng(drReader(0))
                    End If

                    ' The $action column yields the words INSERT, UPDATE or DELETE. Lowering the
                    ' case lets the lowercase Case labels match them.
                    Select Case CStr(drReader(1)).ToLowerInvariant
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                Loop

            Finally
                drReader.Close()
            End Try

        End Using

        Return New DbCondition.Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Rows are added in array order, and the IDENTITY(0, 1) column of #Source numbers them 0, 1, 2
    ''' as they arrive. ProcessMerge relies on that number matching each record's array index.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords() As DbCondition, scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim drInsert As DataRow

        Using dtInsert As DataTable = CreateBulkMergeTable()

            For Each objDbCondition As DbCondition In atRecords
                drInsert = dtInsert.NewRow()
                objDbCondition.SetRowMerge(drInsert)
                dtInsert.Rows.Add(drInsert)
            Next

            Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                scBulk.DestinationTableName = "#Source"

                ' Mapping by name leaves __RecordIndex__ unmapped, so the server fills it from the
                ' identity seed instead of the copy supplying it.
                For Each dcColumn As DataColumn In dtInsert.Columns
                    scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                Next

                scBulk.WriteToServer(dtInsert)
            End Using
        End Using
    End Sub

    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' ConditionID carries the existing key, which is 0 for new records, for the MERGE join.
        ' __RecordIndex__ ties each source row back to its position in the uploaded array.
        Const strCREATETABLECONDITION As String = "CREATE TABLE [#Source] ([ConditionID] BIGINT, [ConditionDescription] NVARCHAR(MAX), [ConditionIsActive] BIT, [ConditionGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCreate As New SqlCommand(strCREATETABLECONDITION, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using

    End Sub

    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' Only the key is needed, for the joined DELETE built in CreateBulkDelete.
        Const strCREATETABLECONDITION As String = "CREATE TABLE [#Source] ([ConditionID] BIGINT)"

        Using scCreate As New SqlCommand(strCREATETABLECONDITION, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            scCreate.ExecuteNonQuery()
        End Using
    End Sub

    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' Called from the Finally blocks of the bulk methods so that the session-scoped #Source
        ' does not linger and make the next CREATE TABLE on this connection fail.
        Const strDROPTABLECONDITION As String = "DROP TABLE [#Source]"

        Using scDrop As New SqlCommand(strDROPTABLECONDITION, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            scDrop.ExecuteNonQuery()
        End Using

    End Sub

    Private Shared Function CreateBulkMergeTable() As DataTable
        ' Column names must match #Source because SqlBulkCopy maps them by name. The table name
        ' itself plays no part in the copy, since the destination is set separately.
        Dim dtTable As New DataTable("eaCondition")

        dtTable.Columns.Add("ConditionID", GetType(Long))
        dtTable.Columns.Add("ConditionDescription", GetType(String))
        dtTable.Columns.Add("ConditionIsActive", GetType(Boolean))
        dtTable.Columns.Add("ConditionGuid", GetType(Guid))

        Return dtTable
    End Function

    Private Shared Function CreateBulkDeleteTable() As DataTable
        ' Holds only the key column that the delete temp table defines.
        Dim dtTable As New DataTable("eaCondition")

        dtTable.Columns.Add("ConditionID", GetType(Long))

        Return dtTable
    End Function

    ''' <summary>
    ''' Reads at most one row, so any extra rows are ignored. An empty result returns Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbCondition
        Dim objRecord As DbCondition = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                If drReader.Read Then
                    objRecord = New DbCondition(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return objRecord
    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when the query yields no rows.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbCondition)
        Dim lstRecords As New List(Of DbCondition)()

        Using drReader As SqlDataReader = scCommand.ExecuteReader
            Try
                Do While drReader.Read
                    lstRecords.Add(New DbCondition(drReader))
                Loop
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        ' Wraps the name, type and value in one parameter so that callers can build the array
        ' passed to CreateSelect inline.
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    ''' <summary>
    ''' Each WHERE fragment is wrapped in parentheses and joined with AND. For example, {"A = 1", "B
    ''' = 2"} gives WHERE (A = 1) followed by AND (B = 2) on the next line. Sort fragments are
    ''' joined with commas, and values are supplied through aspParams.
    ''' </summary>
    Protected Shared Function CreateSelect(astrWhere() As String, aspParams() As SqlParameter, astrSort() As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strSql As String = "SELECT [ConditionID], [ConditionDescription], [ConditionIsActive], [ConditionGuid]" & vbCrLf &
                "FROM [eaCondition]"

        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
            strSql &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
            strSql &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        ' Assigning to the function name sets the return value while the following lines can still
        ' add parameters to the same command.
        CreateSelect = New SqlCommand(strSql, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
            CreateSelect.Parameters.AddRange(aspParams)
        End If
    End Function

    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        ' The generated key is routed through the @Output table variable and returned by the final
        ' SELECT, giving Save a one-column result for ExecuteScalar.
        Const strSQL As String = "DECLARE @Output TABLE([ConditionID] BIGINT);" & vbCrLf &
        "INSERT INTO [eaCondition] ([ConditionDescription], [ConditionIsActive], [ConditionGuid])" & vbCrLf &
        "OUTPUT INSERTED.[ConditionID] INTO @Output" & vbCrLf &
        "VALUES (@ConditionDescription, @ConditionIsActive, @ConditionGuid);" & vbCrLf &
        "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        ' Parameters are added in the order in which SetParamsInsert fills them by index;
        ' reordering either side would put values into the wrong columns.
        scCommand.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@ConditionIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ConditionGuid", SqlDbType.UniqueIdentifier)

        Return scCommand
    End Function

    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Const strSQL As String = "UPDATE [eaCondition]" & vbCrLf &
        "SET [ConditionDescription] = @ConditionDescription, [ConditionIsActive] = @ConditionIsActive, [ConditionGuid] = @ConditionGuid" & vbCrLf &
        "WHERE ([ConditionID] = @ConditionID)"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        ' The key comes first so that it lines up with index 0 in SetParamsUpdate.
        scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@ConditionDescription", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@ConditionIsActive", SqlDbType.Bit)
        scCommand.Parameters.Add("@ConditionGuid", SqlDbType.UniqueIdentifier)

        Return scCommand
    End Function

    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Const strSQL As String = "DELETE FROM [eaCondition]" & vbCrLf &
        "WHERE [ConditionID] = @ConditionID"

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}

        ' This single parameter is filled by index 0 in SetParamsDelete.
        scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt)

        Return scCommand
    End Function

    ''' <summary>
    ''' Builds one MERGE from #Source into eaCondition, appending each WHEN clause only when its
    ''' flag is True. The partition fields, which would narrow both the join and the delete clause,
    ''' are Nothing in every call shown here.
    ''' </summary>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields() As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strCommand As String

        strCommand = "DECLARE @Output TABLE([ConditionID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf &
        "MERGE INTO [eaCondition] AS d" & vbCrLf &
        "USING [#Source] AS s" & vbCrLf &
        "ON (d.[ConditionID] = s.[ConditionID])" & vbCrLf

        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
            ' Each field adds an equality between target and source columns. For example, {"X"}
            ' appends AND (d.[X] = s.[X]) to the ON clause.
            strCommand &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf

        End If

        If blnInsert Then
            strCommand &=
                "WHEN NOT MATCHED BY TARGET" & vbCrLf &
                "    THEN INSERT ([ConditionDescription], [ConditionIsActive], [ConditionGuid])" & vbCrLf &
                "    VALUES (s.[ConditionDescription], s.[ConditionIsActive], s.[ConditionGuid])" & vbCrLf
        End If

        If blnDelete Then

            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                strCommand &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf

            Else
                ' Without partition fields, any table row whose key is not present in #Source is
                ' deleted.
                strCommand &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If

            strCommand &= "    THEN DELETE" & vbCrLf

        End If

        If blnUpdate Then
            ' Each column is compared in a NULL-safe way: values count as equal when both are
            ' non-NULL and equal, or when both are NULL. A row is updated only when at least one
            ' column differs, so unchanged records produce no UPDATE output and are not counted.
            ' COLLATE DATABASE_DEFAULT puts both description columns under one collation, so
            ' comparing the tempdb text with the table text raises no collation conflict.
            strCommand &= "WHEN MATCHED AND ((NOT ((d.[ConditionDescription] IS NOT NULL AND s.[ConditionDescription] IS NOT NULL AND d.[ConditionDescription] COLLATE DATABASE_DEFAULT = s.[ConditionDescription] COLLATE DATABASE_DEFAULT) OR (d.[ConditionDescription] IS NULL AND s.[ConditionDescription] IS NULL))) OR (NOT ((d.[ConditionIsActive] IS NOT NULL AND s.[ConditionIsActive] IS NOT NULL AND d.[ConditionIsActive] = s.[ConditionIsActive]) OR (d.[ConditionIsActive] IS NULL AND s.[ConditionIsActive] IS NULL))) OR (NOT ((d.[ConditionGuid] IS NOT NULL AND s.[ConditionGuid] IS NOT NULL AND d.[ConditionGuid] = s.[ConditionGuid]) OR (d.[ConditionGuid] IS NULL AND s.[ConditionGuid] IS NULL))))" & vbCrLf &
            "    THEN UPDATE SET d.[ConditionDescription] = s.[ConditionDescription], d.[ConditionIsActive] = s.[ConditionIsActive], d.[ConditionGuid] = s.[ConditionGuid]" & vbCrLf
        End If

        ' Each affected row yields its key (NULL for deletes), the action name and the source
        ' index (NULL for deletes). ProcessMerge reads them in exactly that column order.
        strCommand &= "OUTPUT INSERTED.[ConditionID], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf &
        "SELECT * FROM @Output"

        Return New SqlCommand(strCommand, scConnection, stTransaction) With
        {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        ' The inner join limits deletion to keys present in #Source; keys that no longer exist are
        ' simply not counted.
        Const strSQL As String = "DELETE d" & vbCrLf &
        "FROM [eaCondition] d" & vbCrLf &
        "INNER JOIN [#Source] s ON d.[ConditionID] = s.[ConditionID]"

        Return New SqlCommand(strSQL, scConnection, stTransaction) With
        {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    ''' <summary>
    ''' Positions of the columns in the SELECT built by CreateSelect, used by the reader
    ''' constructor. The private constructor keeps this class from being instantiated.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const ConditionID As Integer = 0
        Public Const ConditionDescription As Integer = 1
        Public Const ConditionIsActive As Integer = 2
        Public Const ConditionGuid As Integer = 3

        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Counts returned by the bulk merge methods. Total is computed once in the constructor; for
    ''' example, 2 inserted, 3 updated and 0 deleted gives 5.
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
#End Region

#Region "Database Operations Asynchronous"


    ''' <summary>
    ''' Loads all records from the database.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="stTransaction">Active transaction (optional).</param>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbCondition))
        ' Runs the same query as LoadAll. The command is disposed only after the awaited read
        ' completes.
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads a record by primary key from the database.
    ''' </summary>
    ''' <param name="lngConditionID">Primary Key to load record.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="stTransaction">Active transaction (optional).</param>
    ''' <returns>Record loaded.</returns>
    Public Shared Async Function LoadByIDAsync(lngConditionID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbCondition)
        ' Same filter and parameter as LoadByID. The result is Nothing when no row matches.
        Using scCommand As SqlCommand = CreateSelect({"[ConditionID] = @ConditionID"}, {CreateParam("@ConditionID", SqlDbType.BigInt, lngConditionID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Mirrors Save. The key returned by ExecuteScalarAsync is written back, and the flags are
    ''' cleared only after the awaited command succeeds.
    ''' </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)

                ConditionID = CLng(Await scCommand.ExecuteScalarAsync)

                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        Else
            If m_blnIsDirty Then
                Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                    SetParamsUpdate(scCommand)

                    Await scCommand.ExecuteNonQueryAsync

                    m_blnIsNew = False
                    m_blnIsDirty = False
                End Using
            End If
        End If
    End Function

    ''' <summary>
    ''' As in Delete, records that were never saved send no command.
    ''' </summary>
    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)

                Await scCommand.ExecuteNonQueryAsync
            End Using
        End If
    End Function

    ''' <summary>
    ''' Same filtering as the synchronous list Save, so only new or dirty records reach
    ''' BulkMergeAsync.
    ''' </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbCondition.Changes)
        Dim objEntity As DbCondition
        Dim llUpdate As New LinkedList(Of DbCondition)

        For Each objEntity In lstRecords
            If objEntity.m_blnIsNew OrElse objEntity.m_blnIsDirty Then
                llUpdate.AddLast(objEntity)
            End If
        Next

        Return Await BulkMergeAsync(llUpdate.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' As in Sync, table rows whose keys are absent from the list are deleted.
    ''' </summary>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbCondition.Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Returns the number of table rows the joined DELETE removed.
    ''' </summary>
    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbCondition), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Creating the temp table and running the merge are awaited, while the upload and the DROP in
    ''' Finally use the same synchronous helpers as BulkMerge.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(atRecords() As DbCondition, blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of DbCondition.Changes)
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Dim objChanges As DbCondition.Changes

        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                objChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        For Each objRecord As DbCondition In atRecords
            objRecord.m_blnIsNew = False
            objRecord.m_blnIsDirty = False
        Next

        Return objChanges
    End Function

    Private Shared Async Function BulkDeleteAsync(atRecords() As DbCondition, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        ' Follows BulkDelete. The temp table creation and the final DELETE are awaited, while the
        ' bulk copy and the DROP run synchronously.
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try
            Dim drDelete As DataRow

            Using dtDelete As DataTable = CreateBulkDeleteTable()
                For Each objDbCondition As DbCondition In atRecords
                    drDelete = dtDelete.NewRow()
                    objDbCondition.SetRowDelete(drDelete)
                    dtDelete.Rows.Add(drDelete)
                Next

                Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBulk.DestinationTableName = "#Source"

                    For Each dcColumn As DataColumn In dtDelete.Columns
                        scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
                    Next

                    scBulk.WriteToServer(dtDelete)
                End Using
            End Using

            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                Return Await scDelete.ExecuteNonQueryAsync
            End Using

        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Same output handling as ProcessMerge, with rows read through ReadAsync.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(atRecords() As DbCondition, scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of DbCondition.Changes)
        Dim intInserted As Integer
        Dim intUpdated As Integer
        Dim intDeleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync

            Try
                While Await drReader.ReadAsync
                    ' As in ProcessMerge, DELETE rows carry a NULL index and are skipped when keys
                    ' are written back.
                    If Not drReader.IsDBNull(2) Then
                        atRecords(CInt(drReader(2))).ConditionID = CLng(drReader(0))
                    End If

                    Select Case CStr(drReader(1)).ToLowerInvariant
                        Case "insert" : intInserted += 1
                        Case "update" : intUpdated += 1
                        Case "delete" : intDeleted += 1
                    End Select
                End While

            Finally
                drReader.Close()
            End Try

        End Using

        Return New DbCondition.Changes(intInserted, intUpdated, intDeleted)
    End Function

    ''' <summary>
    ''' Defines the same columns and identity seed as CreateMergeSourceTempTable, so
    ''' UploadMergeRecordsToTemp and the MERGE work unchanged.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Const strCREATETABLECONDITION As String = "CREATE TABLE [#Source] ([ConditionID] BIGINT, [ConditionDescription] NVARCHAR(MAX), [ConditionIsActive] BIT, [ConditionGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCreate As New SqlCommand(strCREATETABLECONDITION, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync
        End Using

    End Function

    ''' <summary>
    ''' Defines the same single key column as CreateDeleteSourceTempTable.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Const strCREATETABLECONDITION As String = "CREATE TABLE [#Source] ([ConditionID] BIGINT)"

        Using scCreate As New SqlCommand(strCREATETABLECONDITION, scConnection, stTransaction)
            scCreate.CommandTimeout = SQLTIMEOUT
            Await scCreate.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Drops #Source using the same statement and timeout as DropSourceTempTable.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Const strDROPTABLECONDITION As String = "DROP TABLE [#Source]"

        Using scDrop As New SqlCommand(strDROPTABLECONDITION, scConnection, stTransaction)
            scDrop.CommandTimeout = SQLTIMEOUT
            Await scDrop.ExecuteNonQueryAsync
        End Using

    End Function

    ''' <summary>
    ''' Like LoadFromCommand, reads at most one row and returns Nothing when there is none.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbCondition)
        Dim objRecord As DbCondition = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drReader.ReadAsync Then
                    objRecord = New DbCondition(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return objRecord
    End Function

    ''' <summary>
    ''' Like LoadFromCommandList, returns an empty list when no rows come back.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbCondition))
        Dim lstRecords As New List(Of DbCondition)()

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                While Await drReader.ReadAsync
                    lstRecords.Add(New DbCondition(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstRecords
    End Function

#End Region

#Region "INotifyPropertyChanged"
    ''' <summary>
    ''' Raised by RaisePropertyChanged whenever a property setter stores a value different from the
    ''' current one.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region
End Class
