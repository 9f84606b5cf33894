' Maps rows of the xDepartment table to change-tracked objects and loads, saves and deletes them,
' one at a time or as lists, with a synchronous and an asynchronous form of each operation.
' Property setters raise PropertyChanged and set a dirty flag, and that flag together with the new
' flag decides whether a save runs an INSERT, an UPDATE or nothing. List operations create a
' session temp table named #Source and bulk-copy the records into it. They then run a MERGE or a
' joined DELETE against it and drop it; MERGE output writes generated IDs back into the objects by
' their position in the array. Every command runs on the caller's connection and optional
' transaction, so the caller opens the connection and decides what shares a transaction.
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' One instance stands for one row; instances built from a reader start neither new nor dirty,
''' while the public constructor starts new.
''' </summary>
Public Class DbDepartment
	Implements INotifyPropertyChanged
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' Applied to every command as CommandTimeout, which SqlCommand reads in seconds.
	''' </summary>
	Public Const SQLTIMEOUT As Integer = 30000

	Private m_lngDepartmentID As Long
	Private m_strDepartmentCode As String
	Private m_strDepartmentName As String
	Private m_gDepartmentGuid As Guid
	''' <summary>
	''' True until a save or bulk merge succeeds; while true, Save inserts and Delete does nothing.
	''' </summary>
	Private m_blnIsNew As Boolean
	''' <summary>
	''' Set by the code, name and guid setters only; Save with a clean, non-new record issues no
	''' SQL.
	''' </summary>
	Private m_blnIsDirty As Boolean

	Public Property DepartmentID As Long
		Get
			Return m_lngDepartmentID
		End Get
		Set(ByVal value As Long)
			' Changing DepartmentID raises the event but does not mark the record dirty, so merge
			' results can write IDs back without making records look changed.
			If Not Object.Equals(m_lngDepartmentID, value) Then
				m_lngDepartmentID = value
				RaisePropertyChanged("DepartmentID")
			End If
		End Set
	End Property

	Public Property DepartmentCode As String
		Get
			Return m_strDepartmentCode
		End Get
		Set(ByVal value As String)
			' Object.Equals makes assigning an equal value a no-op, so the record stays clean and
			' no event fires; it also treats two Nothing strings as equal.
			If Not Object.Equals(m_strDepartmentCode, value) Then
				m_strDepartmentCode = value
				m_blnIsDirty = True
				RaisePropertyChanged("DepartmentCode")
			End If
		End Set
	End Property

	Public Property DepartmentName As String
		Get
			Return m_strDepartmentName
		End Get
		Set(ByVal value As String)
			If Not Object.Equals(m_strDepartmentName, value) Then
				m_strDepartmentName = value
				m_blnIsDirty = True
				RaisePropertyChanged("DepartmentName")
			End If
		End Set
	End Property

	Public Property DepartmentGuid As Guid
		Get
			Return m_gDepartmentGuid
		End Get
		Set(ByVal value As Guid)
			If Not Object.Equals(m_gDepartmentGuid, value) Then
				m_gDepartmentGuid = value
				m_blnIsDirty = True
				RaisePropertyChanged("DepartmentGuid")
			End If
		End Set
	End Property

	''' <summary>
	''' A fresh record has DepartmentID 0 until a save returns the database-generated value.
	''' </summary>
	Public Sub New()
		m_blnIsNew = True
	End Sub

	''' <summary>
	''' Reads by position, so the reader's columns must come in the order CreateSelect selects them
	''' (ID, code, name, guid). Every column must be non-NULL, because a DBNull value fails these
	''' conversions. The flags keep their default False, so a loaded record counts as saved and
	''' clean.
	''' </summary>
	Protected Sub New(ByVal drReader As SqlDataReader)
		m_lngDepartmentID = CType(drReader(0), Long)
		m_strDepartmentCode = CType(drReader(1), String)
		m_strDepartmentName = CType(drReader(2), String)
		m_gDepartmentGuid = CType(drReader(3), Guid)
	End Sub

	Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
	End Sub

	''' <summary>
	''' Parameter positions follow the order CreateInsert adds them; the ID is left out because the
	''' database generates it.
	''' </summary>
	Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_strDepartmentCode
		scCommand.Parameters(1).Value = m_strDepartmentName
		scCommand.Parameters(2).Value = m_gDepartmentGuid
	End Sub

	''' <summary>
	''' Index 0 is the ID used in the WHERE clause, followed by the three SET values, matching the
	''' order in CreateUpdate.
	''' </summary>
	Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngDepartmentID
		scCommand.Parameters(1).Value = m_strDepartmentCode
		scCommand.Parameters(2).Value = m_strDepartmentName
		scCommand.Parameters(3).Value = m_gDepartmentGuid
	End Sub

	Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngDepartmentID
	End Sub

	''' <summary>
	''' Fills columns in the order CreateBulkMergeTable defines them; for new records the ID written
	''' here is 0.
	''' </summary>
	Protected Sub SetRowMerge(ByVal drRow As DataRow)
		drRow(0) = m_lngDepartmentID
		drRow(1) = m_strDepartmentCode
		drRow(2) = m_strDepartmentName
		drRow(3) = m_gDepartmentGuid
	End Sub

	Protected Sub SetRowDelete(ByVal drRow As DataRow)
		drRow(0) = m_lngDepartmentID
	End Sub

	''' <summary>
	''' With no filter, sort or parameters the command selects the whole table, and the rows come
	''' back in whatever order the server returns.
	''' </summary>
	Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbDepartment))

		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

			Return Await LoadFromCommandListAsync(scCommand)

		End Using

	End Function

	Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbDepartment)

		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)

			Return LoadFromCommandList(scCommand)

		End Using

	End Function

	Public Shared Async Function LoadByIDAsync(ByVal lngDepartmentID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbDepartment)

		' The filter text holds only the parameter name; the ID travels as a BIGINT parameter and
		' is never concatenated into the SQL.
		Using scCommand As SqlCommand = CreateSelect(New String() {"[DepartmentID] = @DepartmentID"}, New SqlParameter() {
			CreateParam("@DepartmentID", SqlDbType.BigInt, lngDepartmentID)
		}, Nothing, scConnection, stTransaction)

			' Returns Nothing when no row has that ID.
			Return Await LoadFromCommandAsync(scCommand)

		End Using

	End Function

	Public Shared Function LoadByID(ByVal lngDepartmentID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbDepartment

		Using scCommand As SqlCommand = CreateSelect(New String() {"[DepartmentID] = @DepartmentID"}, New SqlParameter() {
			CreateParam("@DepartmentID", SqlDbType.BigInt, lngDepartmentID)
		}, Nothing, scConnection, stTransaction)

			Return LoadFromCommand(scCommand)

		End Using

	End Function

	''' <summary>
	''' A new record is inserted even when it is not dirty, and a record that is neither new nor
	''' dirty is skipped without any round trip. The flags are reset only after the command returns,
	''' so a failed command leaves them set and the save can be retried.
	''' </summary>
	Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
		If m_blnIsNew Then
			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				' ExecuteScalar returns the first column of the single row that the insert batch
				' selects from @Output, which is the new identity. Assigning it through the
				' property raises PropertyChanged for DepartmentID.
				DepartmentID = CLng(Await scCommand.ExecuteScalarAsync)
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		ElseIf m_blnIsDirty Then
			Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
				SetParamsUpdate(scCommand)
				Await scCommand.ExecuteNonQueryAsync
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		End If
	End Function

	''' <summary>
	''' Synchronous twin of SaveAsync with the same flag logic.
	''' </summary>
	Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
		If m_blnIsNew Then
			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				DepartmentID = CLng(scCommand.ExecuteScalar)
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		ElseIf m_blnIsDirty Then
			Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
				SetParamsUpdate(scCommand)
				scCommand.ExecuteNonQuery()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		End If
	End Sub

	''' <summary>
	''' A record that was never saved has no row to delete, so nothing runs. The flags are left as
	''' they were.
	''' </summary>
	Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
		If Not m_blnIsNew Then
			Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
				SetParamsDelete(scCommand)
				Await scCommand.ExecuteNonQueryAsync()
			End Using
		End If
	End Function

	Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
		If Not m_blnIsNew Then
			Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
				SetParamsDelete(scCommand)
				scCommand.ExecuteNonQuery()
			End Using
		End If
	End Sub

	''' <summary>
	''' Counts of MERGE actions; Total is the sum, so inserting 2, updating 1 and deleting 3 gives a
	''' Total of 6. Fields declared with Dim in a Structure are public.
	''' </summary>
	Public Structure Changes
		Dim Total As Integer
		Dim Inserted As Integer
		Dim Updated As Integer
		Dim Deleted As Integer
		Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
			Total = intInserted + intUpdated + intDeleted
			Inserted = intInserted
			Updated = intUpdated
			Deleted = intDeleted
		End Sub
	End Structure

	''' <summary>
	''' Only new or dirty records are sent, and the merge runs without a delete branch, so rows
	''' absent from the list stay in the table. Records that were filtered out keep their flags.
	''' </summary>
	Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

		Dim lstChanged As New LinkedList(Of DbDepartment)

		For Each drRecord In lstRecords
			If drRecord.m_blnIsNew OrElse drRecord.m_blnIsDirty Then
				lstChanged.AddLast(drRecord)
			End If
		Next

		' A LinkedList builds the subset cheaply, and ToArray fixes the order that the merge's
		' record indexes refer to.
		Return Await BulkMergeAsync(lstChanged.ToArray, True, True, False, scConnection, stTransaction)

	End Function

	Public Shared Function Save(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

		Dim lstChanged As New LinkedList(Of DbDepartment)

		For Each drRecord In lstRecords
			If drRecord.m_blnIsNew OrElse drRecord.m_blnIsDirty Then
				lstChanged.AddLast(drRecord)
			End If
		Next

		Return BulkMerge(lstChanged.ToArray, True, True, False, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Sends every record and enables the delete branch with no partition fields, so the table ends
	''' up matching the list. For example, if the table holds IDs 1, 2 and 3 and the list holds
	''' record 1 plus a new record, rows 2 and 3 are deleted, the new record is inserted, and row 1
	''' is updated only if a column differs.
	''' </summary>
	Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

		Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

	End Function

	Public Shared Function Sync(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes

		Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Returns the number of rows the DELETE removed, which can be lower than the list count if
	''' some IDs are no longer in the table. The records' flags are not changed.
	''' </summary>
	Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
		Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
	End Function

	Public Shared Function Delete(ByVal lstRecords As List(Of DbDepartment), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
		Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Order matters here: the temp table must exist before the upload, and the merge command reads
	''' from it. The Finally drops #Source even when the upload or merge throws, because a later
	''' CREATE TABLE [#Source] on the same session would otherwise fail. Creation sits outside the
	''' Try, so a failed create leaves nothing to drop.
	''' </summary>
	Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbDepartment, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
		Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
		Dim chgResult As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				chgResult = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try
		' Flags are cleared only when the whole merge succeeded; an exception skips this loop and
		' leaves every record still marked for saving.
		For Each drRecord In atRecords
			drRecord.m_blnIsNew = False
			drRecord.m_blnIsDirty = False
		Next
		Return chgResult
	End Function

	Private Shared Function BulkMerge(ByVal atRecords() As DbDepartment, ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
		CreateMergeSourceTempTable(scConnection, stTransaction)
		Dim chgResult As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				chgResult = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try
		For Each drRecord In atRecords
			drRecord.m_blnIsNew = False
			drRecord.m_blnIsDirty = False
		Next
		Return chgResult
	End Function

	''' <summary>
	''' Same create, upload, run and drop sequence as the bulk merge, but only IDs go into #Source,
	''' and the DELETE joins on them.
	''' </summary>
	Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbDepartment, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
		Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
		Try
			Using dtSource As DataTable = CreateBulkDeleteTable()
				Dim drRow As DataRow
				For Each drRecord As DbDepartment In atRecords
					drRow = dtSource.NewRow
					drRecord.SetRowDelete(drRow)
					dtSource.Rows.Add(drRow)
				Next
				Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					scBulkCopy.DestinationTableName = "#Source"
					For Each drColumn As DataColumn In dtSource.Columns
						' Mapping by column name sends the single ID column to #Source regardless
						' of column position.
						scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(drColumn.ColumnName, drColumn.ColumnName))
					Next
					scBulkCopy.WriteToServer(dtSource)
				End Using
			End Using
			' Returning from inside the Try still runs the Finally, so the temp table is dropped
			' after the count is read.
			Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				Return Await scDelete.ExecuteNonQueryAsync
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try
	End Function

	Private Shared Function BulkDelete(ByVal atRecords() As DbDepartment, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
		CreateDeleteSourceTempTable(scConnection, stTransaction)
		Try
			Using dtSource As DataTable = CreateBulkDeleteTable()
				Dim drRow As DataRow
				For Each drRecord As DbDepartment In atRecords
					drRow = dtSource.NewRow
					drRecord.SetRowDelete(drRow)
					dtSource.Rows.Add(drRow)
				Next
				Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					scBulkCopy.DestinationTableName = "#Source"
					For Each drColumn As DataColumn In dtSource.Columns
						scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(drColumn.ColumnName, drColumn.ColumnName))
					Next
					scBulkCopy.WriteToServer(dtSource)
				End Using
			End Using
			Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				Return scDelete.ExecuteNonQuery
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try
	End Function

	''' <summary>
	''' Each output row holds the affected ID, the action name and the source record index. Deleted
	''' rows have no source row, so their index is NULL and they only add to the delete count. For
	''' an update the ID written back equals the current one, so the setter does nothing. For an
	''' insert the new identity replaces the 0 the record held.
	''' </summary>
	Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbDepartment, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
		Dim intInsCount As Integer
		Dim intUpdCount As Integer
		Dim intDelCount As Integer
		Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync
			Try
				While Await drReader.ReadAsync
					If Not drReader.IsDBNull(2) Then
						' Record index k is the identity value given to the k-th uploaded row,
						' starting at 0, so it addresses the same position in atRecords as long as
						' the rows keep their upload order.
						atRecords(CInt(drReader(2))).DepartmentID = CType(drReader(0), Long)
					End If
					' MERGE reports $action as INSERT, UPDATE or DELETE; lowering the text makes
					' the comparison independent of case.
					Select Case CType(drReader(1), String).ToLowerInvariant
						Case "insert" : intInsCount += 1
						Case "update" : intUpdCount += 1
						Case "delete" : intDelCount += 1
					End Select
				End While

			Finally
				drReader.Close()
			End Try
		End Using
		Return New Changes(intInsCount, intUpdCount, intDelCount)
	End Function

	''' <summary>
	''' Synchronous twin of ProcessMergeAsync with the same write-back and counting rules.
	''' </summary>
	Private Shared Function ProcessMerge(ByVal atRecords() As DbDepartment, ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
		Dim intInsCount As Integer
		Dim intUpdCount As Integer
		Dim intDelCount As Integer
		Using drReader As SqlDataReader = scMerge.ExecuteReader
			Try
				While drReader.Read
					If Not drReader.IsDBNull(2) Then
						atRecords(CInt(drReader(2))).DepartmentID = CType(drReader(0), Long)
					End If
					Select Case CType(drReader(1), String).ToLowerInvariant
						Case "insert" : intInsCount += 1
						Case "update" : intUpdCount += 1
						Case "delete" : intDelCount += 1
					End Select
				End While

			Finally
				drReader.Close()
			End Try
		End Using
		Return New Changes(intInsCount, intUpdCount, intDelCount)
	End Function

	''' <summary>
	''' Rows are added in array order, which is what ties each identity in __RecordIndex__ back to
	''' an array position.
	''' </summary>
	Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbDepartment, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Using dtSource As DataTable = CreateBulkMergeTable()
			Dim drRow As DataRow
			For Each drRecord As DbDepartment In atRecords
				drRow = dtSource.NewRow
				drRecord.SetRowMerge(drRow)
				dtSource.Rows.Add(drRow)
			Next
			Using scBulkCopy As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
				scBulkCopy.DestinationTableName = "#Source"
				' Only the four data columns are mapped by name, so __RecordIndex__ is left for
				' its identity to fill.
				For Each drColumn As DataColumn In dtSource.Columns
					scBulkCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(drColumn.ColumnName, drColumn.ColumnName))
				Next
				scBulkCopy.WriteToServer(dtSource)
			End Using
		End Using
	End Sub

	Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		' #Source is a session-local temp table, so it is visible only on this connection. The
		' NVARCHAR(MAX) columns accept any string length, and __RecordIndex__ numbers the uploaded
		' rows 0, 1, 2 and so on.
		Dim strSQL As String = "CREATE TABLE [#Source] ([DepartmentID] BIGINT, [DepartmentCode] NVARCHAR(MAX), [DepartmentName] NVARCHAR(MAX), [DepartmentGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync
		End Using
	End Function

	Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim strSQL As String = "CREATE TABLE [#Source] ([DepartmentID] BIGINT, [DepartmentCode] NVARCHAR(MAX), [DepartmentName] NVARCHAR(MAX), [DepartmentGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		' Holds only the key column, because a bulk delete matches on the ID alone.
		Dim strSQL As String = "CREATE TABLE [#Source] ([DepartmentID] BIGINT)"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync
		End Using
	End Function

	Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim strSQL As String = "CREATE TABLE [#Source] ([DepartmentID] BIGINT)"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Asynchronous form of the drop; it removes the same fixed temp table name.
	''' </summary>
	Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		Dim strSQL As String = "DROP TABLE [#Source]"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync
		End Using
	End Function

	Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim strSQL As String = "DROP TABLE [#Source]"
		Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' The column names must equal the #Source column names because the bulk copy maps by name, and
	''' the column types match what SetRowMerge writes.
	''' </summary>
	Private Shared Function CreateBulkMergeTable() As DataTable
		Dim dtSource As New DataTable("xDepartment")
		dtSource.Columns.Add("DepartmentID", GetType(Long))
		dtSource.Columns.Add("DepartmentCode", GetType(String))
		dtSource.Columns.Add("DepartmentName", GetType(String))
		dtSource.Columns.Add("DepartmentGuid", GetType(Guid))
		Return dtSource
	End Function

	Private Shared Function CreateBulkDeleteTable() As DataTable
		Dim dtSource As New DataTable("xDepartment")
		dtSource.Columns.Add("DepartmentID", GetType(Long))
		Return dtSource
	End Function

	''' <summary>
	''' The type is fixed explicitly rather than inferred from the value, so a Long goes to the
	''' server as BIGINT.
	''' </summary>
	Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
		Return New SqlParameter(strName, sdtType) With {
			.Value = objValue
		}
	End Function

	''' <summary>
	''' Each filter is raw SQL wrapped in parentheses and joined with AND; for example, {"a = 1", "b
	''' = 2"} gives "WHERE (a = 1)" followed by "AND (b = 2)" on the next line. Values belong in
	''' aspParams, not in the filter text. Nothing or an empty array leaves out the WHERE or ORDER
	''' BY clause entirely. The caller owns and disposes the returned command.
	''' </summary>
	Protected Shared Function CreateSelect(ByVal astrWhere() As String, ByVal aspParams() As SqlParameter, ByVal astrSort() As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"SELECT [DepartmentID], [DepartmentCode], [DepartmentName], [DepartmentGuid]" & vbCrLf & _
			"FROM [xDepartment]"
		If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
			strSQL &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & _
				"AND (", astrWhere) & ")"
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

	Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"DECLARE @Output TABLE([DepartmentID] BIGINT);" & vbCrLf & _
			"INSERT INTO [xDepartment] ([DepartmentCode], [DepartmentName], [DepartmentGuid])" & vbCrLf & _
			"OUTPUT INSERTED.[DepartmentID] INTO @Output" & vbCrLf & _
			"VALUES (@DepartmentCode, @DepartmentName, @DepartmentGuid);" & vbCrLf & _
			"SELECT * FROM @Output"
		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		scCommand.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@DepartmentName", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@DepartmentGuid", SqlDbType.UniqueIdentifier)
		Return scCommand
	End Function

	''' <summary>
	''' Writes all three data columns whenever the record is dirty, not only the ones that changed.
	''' </summary>
	Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"UPDATE [xDepartment]" & vbCrLf & _
			"SET [DepartmentCode] = @DepartmentCode, [DepartmentName] = @DepartmentName, [DepartmentGuid] = @DepartmentGuid" & vbCrLf & _
			"WHERE ([DepartmentID] = @DepartmentID)"
		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@DepartmentName", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@DepartmentGuid", SqlDbType.UniqueIdentifier)
		Return scCommand
	End Function

	Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"DELETE FROM [xDepartment]" & vbCrLf & _
			"WHERE [DepartmentID] = @DepartmentID"
		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt)
		Return scCommand
	End Function

	''' <summary>
	''' Each flag adds one WHEN branch, so the same builder serves insert-plus-update saves and full
	''' syncs. Every caller in this class passes Nothing for the partition fields.
	''' </summary>
	Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields() As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"DECLARE @Output TABLE([DepartmentID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
			"MERGE INTO [xDepartment] AS d" & vbCrLf & _
			"USING [#Source] AS s" & vbCrLf & _
			"ON (d.[DepartmentID] = s.[DepartmentID])" & vbCrLf
		' Partition fields narrow the match to rows that also agree on those columns.
		If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
			strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf
		End If
		If blnInsert Then
			strSQL &= _
				"WHEN NOT MATCHED BY TARGET" & vbCrLf & _
				"    THEN INSERT ([DepartmentCode], [DepartmentName], [DepartmentGuid])" & vbCrLf & _
				"    VALUES (s.[DepartmentCode], s.[DepartmentName], s.[DepartmentGuid])" & vbCrLf
		End If
		If blnDelete Then
			If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
				' With partition fields, only target rows whose fields equal parameters named
				' after those fields can be deleted, which confines a sync to one partition.
				strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField As String) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf
			Else
				strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
			End If
			strSQL &= "    THEN DELETE" & vbCrLf
		End If
		If blnUpdate Then
			' Updates only rows where at least one column really differs, treating two NULLs as
			' equal, so unchanged rows produce no UPDATE action and no count. String columns are
			' compared with COLLATE DATABASE_DEFAULT on both sides because #Source columns take
			' the tempdb collation. Whether a change in letter case alone counts depends on that
			' collation.
			strSQL &= _
				"WHEN MATCHED AND ((NOT ((d.[DepartmentCode] IS NOT NULL AND s.[DepartmentCode] IS NOT NULL AND d.[DepartmentCode] COLLATE DATABASE_DEFAULT = s.[DepartmentCode] COLLATE DATABASE_DEFAULT) OR (d.[DepartmentCode] IS NULL AND s.[DepartmentCode] IS NULL))) OR (NOT ((d.[DepartmentName] IS NOT NULL AND s.[DepartmentName] IS NOT NULL AND d.[DepartmentName] COLLATE DATABASE_DEFAULT = s.[DepartmentName] COLLATE DATABASE_DEFAULT) OR (d.[DepartmentName] IS NULL AND s.[DepartmentName] IS NULL))) OR (NOT ((d.[DepartmentGuid] IS NOT NULL AND s.[DepartmentGuid] IS NOT NULL AND d.[DepartmentGuid] = s.[DepartmentGuid]) OR (d.[DepartmentGuid] IS NULL AND s.[DepartmentGuid] IS NULL))))" & vbCrLf & _
				"    THEN UPDATE SET d.[DepartmentCode] = s.[DepartmentCode], d.[DepartmentName] = s.[DepartmentName], d.[DepartmentGuid] = s.[DepartmentGuid]" & vbCrLf
		End If
		strSQL &= _
			"OUTPUT INSERTED.[DepartmentID], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf & _
			"SELECT * FROM @Output"
		Return New SqlCommand(strSQL, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
	End Function

	''' <summary>
	''' Target rows whose ID appears in #Source are removed; IDs with no matching row are ignored.
	''' </summary>
	Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSQL As String = _
			"DELETE d" & vbCrLf & _
			"FROM [xDepartment] d" & vbCrLf & _
			"INNER JOIN [#Source] s ON d.[DepartmentID] = s.[DepartmentID]"
		Return New SqlCommand(strSQL, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
	End Function

	''' <summary>
	''' Reads at most the first row and ignores any others; it returns Nothing when the result is
	''' empty.
	''' </summary>
	Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbDepartment)
		Dim drRecord As DbDepartment = Nothing
		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
			Try
				If Await drReader.ReadAsync Then
					drRecord = New DbDepartment(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using
		Return drRecord
	End Function

	Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbDepartment
		Dim drRecord As DbDepartment = Nothing
		Using drReader As SqlDataReader = scCommand.ExecuteReader
			Try
				If drReader.Read Then
					drRecord = New DbDepartment(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using
		Return drRecord
	End Function

	''' <summary>
	''' Returns an empty list, never Nothing, when the query yields no rows.
	''' </summary>
	Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbDepartment))
		Dim lstRecords As New List(Of DbDepartment)
		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
			Try
				While Await drReader.ReadAsync
					lstRecords.Add(New DbDepartment(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using
		Return lstRecords
	End Function

	Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbDepartment)
		Dim lstRecords As New List(Of DbDepartment)
		Using drReader As SqlDataReader = scCommand.ExecuteReader
			Try
				While drReader.Read
					lstRecords.Add(New DbDepartment(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using
		Return lstRecords
	End Function

	''' <summary>
	''' Column positions of the SELECT in CreateSelect, the same positions the reader constructor
	''' reads; the private constructor keeps the class from being instantiated.
	''' </summary>
	Protected NotInheritable Class Ordinals
		Public Const DepartmentID As Integer = 0
		Public Const DepartmentCode As Integer = 1
		Public Const DepartmentName As Integer = 2
		Public Const DepartmentGuid As Integer = 3

		Private Sub New()
		End Sub

	End Class


End Class
