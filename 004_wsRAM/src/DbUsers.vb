' Maps rows of the xUsers table to objects and writes them back in two ways: one record at a time
' through parameterised INSERT, UPDATE and DELETE commands, or in bulk through a temporary #Source
' table. Loading goes from CreateSelect through LoadFromCommand or LoadFromCommandList to the
' reader constructor, which reads columns by the positions in Ordinals. Each object carries a new
' flag and a dirty flag: Save inserts when the record is new, updates when it is dirty, and
' otherwise does nothing. The list-based Save, Sync and Delete upload records with SqlBulkCopy and
' then run a MERGE or a join DELETE against #Source, so one connection must be used from table
' creation to drop. The public load, save and delete methods each have an Async twin that follows
' the same steps.
Option Strict Off

Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Each column setter raises PropertyChanged, and assigning the value a property already holds
''' raises nothing.
''' </summary>
Public Class DbUsers
	Implements INotifyPropertyChanged
	

	''' <summary>
	''' Used as CommandTimeout, which SqlCommand counts in seconds, so every command here may run
	''' for 30000 s, about 8.3 hours, before it is cancelled.
	''' </summary>
	Public Const SQLTIMEOUT As Integer = 30000

	''' <summary>
	''' A record made this way starts new with every column at its type default (UserID 0, strings
	''' Nothing, an empty Guid), so the next Save inserts it.
	''' </summary>
	Public Sub New
	End Sub

	''' <summary>
	''' Builds a record from the reader's current row by column position, so the positions in
	''' Ordinals must follow the SELECT list in CreateSelect. Fields are set directly, so no
	''' PropertyChanged fires and the record starts clean and not new; Save then does nothing until
	''' a setter marks it dirty.
	''' </summary>
	Protected Sub New(ByVal drReader As SqlDataReader)
		Me.m_lngUserID = CType(drReader.Item(Ordinals.UserID), Long)
		Me.m_strUserName = CType(drReader.Item(Ordinals.UserName), String)
		Me.m_strUserPassword = CType(drReader.Item(Ordinals.UserPassword), String)
		Me.m_blnUserIsActive = CType(drReader.Item(Ordinals.UserIsActive), Boolean)
		Me.m_lngPrivilegeID = CType(drReader.Item(Ordinals.PrivilegeID), Long)
		Me.m_gUserGuid = CType(drReader.Item(Ordinals.UserGuid), Guid)
		Me.m_blnIsNew = False
	End Sub

#Region "  Event Triggers  "


	Public Event PropertyChanged(ByVal obj As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' Sends this instance as the sender, together with the given property name.
	''' </summary>
	Protected Sub RaisePropertyChanged(ByVal strPropertyName As String)
		RaiseEvent PropertyChanged(Me, new PropertyChangedEventArgs(strPropertyName))
	End Sub

#End Region

#Region "  Column Properties  "


	Private m_lngUserID As Long
	Public Property UserID() As Long
		Get
			Return Me.m_lngUserID
		End Get
		Set(ByVal value As Long)
			' Object.Equals boxes both values and compares them, so assigning the current value
			' changes nothing. Save and the merge loops assign the database key through this
			' setter, and because it leaves the dirty flag alone, that write-back does not mark
			' the record as changed.
			If Not Object.Equals(Me.m_lngUserID, value) Then
				Me.m_lngUserID = value
				Me.RaisePropertyChanged("UserID")
			End If
		End Set
	End Property

	Private m_strUserName As String
	Public Property UserName() As String
		Get
			Return Me.m_strUserName
		End Get
		Set(ByVal value As String)
			' Any real change marks the record dirty, which makes Save run an UPDATE and makes the
			' list Save include this record in its merge.
			If Not Object.Equals(Me.m_strUserName, value) Then
				Me.m_strUserName = value
				Me.m_blnIsDirty = True
				Me.RaisePropertyChanged("UserName")
			End If
		End Set
	End Property

	Private m_strUserPassword As String
	Public Property UserPassword() As String
		Get
			Return Me.m_strUserPassword
		End Get
		Set(ByVal value As String)
			If Not Object.Equals(Me.m_strUserPassword, value) Then
				Me.m_strUserPassword = value
				Me.m_blnIsDirty = True
				Me.RaisePropertyChanged("UserPassword")
			End If
		End Set
	End Property

	Private m_blnUserIsActive As Boolean
	Public Property UserIsActive() As Boolean
		Get
			Return Me.m_blnUserIsActive
		End Get
		Set(ByVal value As Boolean)
			If Not Object.Equals(Me.m_blnUserIsActive, value) Then
				Me.m_blnUserIsActive = value
				Me.m_blnIsDirty = True
				Me.RaisePropertyChanged("UserIsActive")
			End If
		End Set
	End Property

	Private m_lngPrivilegeID As Long
	Public Property PrivilegeID() As Long
		Get
			Return Me.m_lngPrivilegeID
		End Get
		Set(ByVal value As Long)
			If Not Object.Equals(Me.m_lngPrivilegeID, value) Then
				Me.m_lngPrivilegeID = value
				Me.m_blnIsDirty = True
				Me.RaisePropertyChanged("PrivilegeID")
			End If
		End Set
	End Property

	Private m_gUserGuid As Guid
	Public Property UserGuid() As Guid
		Get
			Return Me.m_gUserGuid
		End Get
		Set(ByVal value As Guid)
			If Not Object.Equals(Me.m_gUserGuid, value) Then
				Me.m_gUserGuid = value
				Me.m_blnIsDirty = True
				Me.RaisePropertyChanged("UserGuid")
			End If
		End Set
	End Property

#End Region

#Region "  Column Ordinals  "

	''' <summary>
	''' These are the column positions used by the reader constructor and they follow the SELECT
	''' list order, so adding or reordering a selected column means updating them.
	''' </summary>
	Protected NotInheritable Class Ordinals
		Public Const UserID As Integer = 0
		Public Const UserName As Integer = 1
		Public Const UserPassword As Integer = 2
		Public Const UserIsActive As Integer = 3
		Public Const PrivilegeID As Integer = 4
		Public Const UserGuid As Integer = 5

		Private Sub New
		End Sub
	End Class

#End Region

#Region "  Properties  "

	''' <summary>
	''' Records start as new; loading from the database, Save and the bulk merge clear this.
	''' </summary>
	Private m_blnIsNew As Boolean = True
	''' <summary>
	''' Set by every column setter except UserID, and cleared by Save and by a bulk merge that
	''' completes. Save updates only when this is set and the record is not new.
	''' </summary>
	Private m_blnIsDirty As Boolean

#End Region

#Region "  Methods  "

#Region "  Parameters  "

	''' <summary>
	''' Fills parameters by position, so this order must match the Add order in CreateInsert:
	''' UserName at 0 through UserGuid at 4. UserID is not sent; the INSERT leaves it to the
	''' database and returns it through OUTPUT.
	''' </summary>
	Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = Me.m_strUserName
		scCommand.Parameters(1).Value = Me.m_strUserPassword
		scCommand.Parameters(2).Value = Me.m_blnUserIsActive
		scCommand.Parameters(3).Value = Me.m_lngPrivilegeID
		scCommand.Parameters(4).Value = Me.m_gUserGuid
	End Sub

	Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = Me.m_lngUserID
		scCommand.Parameters(1).Value = Me.m_strUserName
		scCommand.Parameters(2).Value = Me.m_strUserPassword
		scCommand.Parameters(3).Value = Me.m_blnUserIsActive
		scCommand.Parameters(4).Value = Me.m_lngPrivilegeID
		scCommand.Parameters(5).Value = Me.m_gUserGuid
	End Sub

	Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
		scCommand.Parameters(0).Value = Me.m_lngUserID
	End Sub

#End Region

#Region "  Row Merging  "

	''' <summary>
	''' Writes by column index into a row from CreateBulkMergeTable, whose columns are in this
	''' order; SqlBulkCopy then maps them to #Source by name.
	''' </summary>
	Protected Sub SetRowMerge(ByVal drRow As DataRow)
		drRow.Item(0) = Me.m_lngUserID
		drRow.Item(1) = Me.m_strUserName
		drRow.Item(2) = Me.m_strUserPassword
		drRow.Item(3) = Me.m_blnUserIsActive
		drRow.Item(4) = Me.m_lngPrivilegeID
		drRow.Item(5) = Me.m_gUserGuid
	End Sub

	Protected Sub SetRowDelete(ByVal drRow As DataRow)
		drRow.Item(0) = Me.m_lngUserID
	End Sub

#End Region

#Region "  Shared Methods  "

	''' <summary>
	''' Passing no filter, parameters or sort makes CreateSelect return every xUsers row in whatever
	''' order the server picks; the list is empty when the table is.
	''' </summary>
	Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbUsers)
		Using cmdTemp As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return LoadFromCommandList(cmdTemp)
		End Using
	End Function

	''' <summary>
	''' Returns Nothing when no row has that UserID. The key travels as a BIGINT parameter rather
	''' than as text in the SQL.
	''' </summary>
	Public Shared Function LoadByID(ByVal lngUserID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbUsers
		Using cmdTemp As SqlCommand = CreateSelect(New String() {"[UserID] = @UserID"}, New SqlParameter() {CreateParam("@UserID", SqlDbType.BigInt, lngUserID)}, Nothing, scConnection, stTransaction)
			Return LoadFromCommand(cmdTemp)
		End Using
	End Function

	''' <summary>
	''' A new record is inserted and gets its key from the OUTPUT row; otherwise a dirty record is
	''' updated by key, and a clean loaded record causes no round trip. Flags are cleared only after
	''' the command returns, so a command that throws leaves the record still new or dirty.
	''' </summary>
	Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
		If Me.m_blnIsNew Then
			Using cmdTemp As SqlCommand = CreateInsert(scConnection, stTransaction)
				
				Me.SetParamsInsert(cmdTemp)
				' ExecuteScalar returns the first column of the first row, which is the UserID
				' selected from @Output. Assigning it through the property raises PropertyChanged
				' for the new key.
				Me.UserID = CType(cmdTemp.ExecuteScalar, Long)
				Me.m_blnIsNew = False
				Me.m_blnIsDirty = False
			End Using
		ElseIf Me.m_blnIsDirty Then
			Using cmdTemp As SqlCommand = CreateUpdate(scConnection, stTransaction)
				Me.SetParamsUpdate(cmdTemp)
				cmdTemp.ExecuteNonQuery
				Me.m_blnIsNew = False
				Me.m_blnIsDirty = False
			End Using
		End If
	End Sub

	''' <summary>
	''' A record that was never saved has no row, so nothing is sent. The record's flags are not
	''' changed here.
	''' </summary>
	Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
		If Not Me.m_blnIsNew Then
			Using cmdTemp As SqlCommand = CreateDelete(scConnection, stTransaction)
				Me.SetParamsDelete(cmdTemp)
				cmdTemp.ExecuteNonQuery
			End Using
		End If
	End Sub

	''' <summary>
	''' Only new or dirty records go to the merge, and deletion is off, so xUsers rows missing from
	''' the list stay. Example: of five records, two are new and one is edited, so three are
	''' uploaded and the result can read Inserted 2, Updated 1, Total 3.
	''' </summary>
	Public Shared Function Save(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
		Dim lstChangedRecords As LinkedList(Of DbUsers) = New LinkedList(Of DbUsers)
		For Each objRecord As DbUsers in lstRecords
			If objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty Then
				lstChangedRecords.AddLast(objRecord)
			End If
		Next

		Return BulkMerge(lstChangedRecords.ToArray, True, True, False, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Unlike Save, every record is uploaded and the delete branch is on, so any xUsers row whose
	''' UserID appears in no passed record is deleted. An empty list therefore deletes every row of
	''' the table.
	''' </summary>
	Public Shared Function Sync(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
		Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Deletes by UserID whatever the records' flags are. Returns the number of xUsers rows
	''' removed, so IDs with no matching row add nothing to the count.
	''' </summary>
	Public Shared Function Delete(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
		Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Counts of MERGE actions. Total is fixed at construction as the sum of the other three, so
	''' changing a field later does not update it.
	''' </summary>
	Public Structure Changes
		Public Total As Integer
		Public Inserted As Integer
		Public Updated As Integer
		Public Deleted As Integer

		Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
			Me.Total = intInserted + intUpdated + intDeleted
			Me.Inserted = intInserted
			Me.Updated = intUpdated
			Me.Deleted = intDeleted
		End Sub
	End Structure

	''' <summary>
	''' The order matters: #Source is created first, then filled, merged, and dropped in Finally.
	''' Creation sits outside the Try, so if it fails there is no table to drop. Flags are reset
	''' only after a merge that did not throw; on an exception they keep their old values.
	''' </summary>
	Private Shared Function BulkMerge(ByVal atRecords As DbUsers(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
		
		CreateMergeSourceTempTable(scConnection, stTransaction)

		Dim tblChanges As Changes
		Try

			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

			Using cmdMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				tblChanges = ProcessMerge(atRecords, cmdMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		
		' Every uploaded record now agrees with xUsers, including matched rows the MERGE left
		' unchanged, so all of them are marked loaded and clean.
		For Each obj As DbUsers in atRecords
			obj.m_blnIsNew = False
			obj.m_blnIsDirty = False
		Next

		Return tblChanges
	End Function

	''' <summary>
	''' Follows the same create, upload, run and drop order as BulkMerge, with a #Source that holds
	''' only UserID. The records keep their flags.
	''' </summary>
	Private Shared Function BulkDelete(ByVal atRecords As DbUsers(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Integer
		
		CreateDeleteSourceTempTable(scConnection, stTransaction)

		Dim drNewRow As DataRow
		Dim intRecords As Integer
		Try

			Using tblSource As DataTable = CreateBulkDeleteTable()

				For Each drRow As DbUsers in atRecords
					drNewRow = tblSource.NewRow
					drRow.SetRowDelete(drNewRow)
					tblSource.Rows.Add(drNewRow)
				Next

				' The bulk copy must use the same connection and transaction as the CREATE TABLE,
				' because a # table is visible only to the session that made it.
				Using sbcCopy As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					sbcCopy.DestinationTableName = "#Source"
					For Each objColumn As DataColumn in tblSource.Columns
						' Columns are mapped by name, so the DataTable column names must match
						' those of #Source.
						sbcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(objColumn.ColumnName, objColumn.ColumnName))
					Next

					sbcCopy.WriteToServer(tblSource)
				End Using
			End Using

			Using cmdDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				intRecords = cmdDelete.ExecuteNonQuery
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		
		Return intRecords
	End Function

	''' <summary>
	''' Each row returned by the MERGE holds the key in column 0, the action text in column 1 and
	''' the source row index in column 2. A non-null index selects the matching record and writes
	''' the key back, which is how inserted records learn their new UserID. Deleted rows have no
	''' source row, so their index is NULL and no record is touched.
	''' </summary>
	Private Shared Function ProcessMerge(ByVal atRecords As DbUsers(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Changes
		Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer
		Using sdrMerge As SqlDataReader = scMerge.ExecuteReader
			Try
				While sdrMerge.Read
					If Not sdrMerge.IsDBNull(2) Then
						atRecords(CType(sdrMerge.Item(2), Integer)).UserID = CType(sdrMerge.Item(0), Long)
						
					End If

					' MERGE's $action yields INSERT, UPDATE or DELETE; lowering it makes the match
					' independent of case, and any other text is not counted.
					Select Case CType(sdrMerge.Item(1), String).ToLowerInvariant
						Case "insert"
							intInserted += 1
						Case "update"
							intUpdated += 1
						Case "delete"
							intDeleted += 1
					End Select
				End While
			Finally
				
				sdrMerge.Close()
			End Try
		End Using

		
		Return New Changes(intInserted, intUpdated, intDeleted)
	End Function

	''' <summary>
	''' The array order becomes the upload order, and #Source numbers its rows from 0 with an
	''' identity column. The code depends on rows receiving identity values in upload order so that
	''' the index returned by the MERGE points back into atRecords: the third record uploaded gets
	''' __RecordIndex__ 2.
	''' </summary>
	Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords As DbUsers(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim drNewRow As DataRow

		Using tblSource As DataTable = CreateBulkMergeTable()

			For Each drRow As DbUsers in atRecords
				drNewRow = tblSource.NewRow
				drRow.SetRowMerge(drNewRow)
				tblSource.Rows.Add(drNewRow)
			Next

			Using sbcCopy As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
				sbcCopy.DestinationTableName = "#Source"
				For Each objColumn As DataColumn in tblSource.Columns
					' __RecordIndex__ has no DataTable column, so it is left out of the mappings
					' and the server fills it.
					sbcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(objColumn.ColumnName, objColumn.ColumnName))
				Next

				sbcCopy.WriteToServer(tblSource)
			End Using
		End Using
	End Sub

	Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		' All data columns are nullable and strings are NVARCHAR(MAX), so any value the object
		' holds fits. IDENTITY(0, 1) numbers rows 0, 1, 2 in insert order. While #Source exists, a
		' second CREATE on the same connection fails because the name is taken.
		Dim strSql As String = "CREATE TABLE [#Source] ([UserID] BIGINT, [UserName] NVARCHAR(MAX), [UserPassword] NVARCHAR(MAX), [UserIsActive] BIT, [PrivilegeID] BIGINT, [UserGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using cmdTemp As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTemp.CommandTimeout = SQLTIMEOUT
			cmdTemp.ExecuteNonQuery()
		End Using
	End Sub

	Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim strSql As String = "CREATE TABLE [#Source] ([UserID] BIGINT)"

		Using cmdTemp As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTemp.CommandTimeout = SQLTIMEOUT
			cmdTemp.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Called from Finally blocks, so it runs whether the upload or the merge succeeded or failed.
	''' </summary>
	Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
		Dim strSql As String = "DROP TABLE [#Source]"
		Using cmdTempDrop As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTempDrop.CommandTimeout = SQLTIMEOUT
			cmdTempDrop.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Columns follow Ordinals and the indexes in SetRowMerge, and are named as in #Source. The
	''' DataTable's own name plays no part in the bulk copy, which targets #Source.
	''' </summary>
	Private Shared Function CreateBulkMergeTable() As DataTable
		Dim tblSource As New DataTable("xUsers")
		With tblSource.Columns
			.Add("UserID", GetType(Long))
			.Add("UserName", GetType(String))
			.Add("UserPassword", GetType(String))
			.Add("UserIsActive", GetType(Boolean))
			.Add("PrivilegeID", GetType(Long))
			.Add("UserGuid", GetType(Guid))
		End With

		Return tblSource
	End Function

	''' <summary>
	''' Holds only UserID, matching the #Source made by CreateDeleteSourceTempTable.
	''' </summary>
	Private Shared Function CreateBulkDeleteTable() As DataTable
		Dim tblSource As New DataTable("xUsers")
		With tblSource.Columns
			.Add("UserID", GetType(Long))
		End With

		Return tblSource
	End Function

#End Region

#Region "  Async Methods  "

	''' <summary>
	''' Same query as LoadAll, with the reader awaited.
	''' </summary>
	Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbUsers))
		Using cmdTemp As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandListAsync(cmdTemp)
		End Using
	End Function

	Public Shared Async Function LoadByIDAsync(ByVal lngUserID As Long, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbUsers)
		Using cmdTemp As SqlCommand = CreateSelect(New String() {"[UserID] = @UserID"}, New SqlParameter() {CreateParam("@UserID", SqlDbType.BigInt, lngUserID)}, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandAsync(cmdTemp)
		End Using
	End Function

	''' <summary>
	''' Same branch logic and flag handling as Save, with the database calls awaited.
	''' </summary>
	Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
		If Me.m_blnIsNew Then
			Using cmdTemp As SqlCommand = CreateInsert(scConnection, stTransaction)
				Me.SetParamsInsert(cmdTemp)
				Me.UserID = CType(Await cmdTemp.ExecuteScalarAsync(), Long)
				Me.m_blnIsNew = False
				Me.m_blnIsDirty = False
			End Using
		ElseIf Me.m_blnIsDirty Then
			Using cmdTemp As SqlCommand = CreateUpdate(scConnection, stTransaction)
				Me.SetParamsUpdate(cmdTemp)
				Await cmdTemp.ExecuteNonQueryAsync()
				Me.m_blnIsNew = False
				Me.m_blnIsDirty = False
			End Using
		End If
	End Function

	Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
		If Not Me.m_blnIsNew Then
			Using cmdTemp As SqlCommand = CreateDelete(scConnection, stTransaction)
				Me.SetParamsDelete(cmdTemp)
				Await cmdTemp.ExecuteNonQueryAsync()
			End Using
		End If
	End Function

	''' <summary>
	''' Same filtering as the synchronous Save: only new or dirty records are merged, and nothing is
	''' deleted.
	''' </summary>
	Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
		Dim lstChangedRecords As LinkedList(Of DbUsers) = New LinkedList(Of DbUsers)
		For Each objRecord As DbUsers in lstRecords
			If objRecord.m_blnIsNew OrElse objRecord.m_blnIsDirty Then
				lstChangedRecords.AddLast(objRecord)
			End If
		Next

		Return Await BulkMergeAsync(lstChangedRecords.ToArray, True, True, False, scConnection, stTransaction)
	End Function

	Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
		Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
	End Function

	Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbUsers), ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
		Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Mirrors BulkMerge. Table creation and the merge are awaited, while the upload and the drop
	''' run synchronously on the same connection.
	''' </summary>
	Private Shared Async Function BulkMergeAsync(ByVal atRecords As DbUsers(), ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
		Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

		Dim tblChanges As Changes
		Try

			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

			Using cmdMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				tblChanges = Await ProcessMergeAsync(atRecords, cmdMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		For Each obj As DbUsers in atRecords
			obj.m_blnIsNew = False
			obj.m_blnIsDirty = False
		Next

		Return tblChanges
	End Function

	''' <summary>
	''' Mirrors BulkDelete. Table creation and the DELETE are awaited, while the bulk copy and the
	''' drop run synchronously.
	''' </summary>
	Private Shared Async Function BulkDeleteAsync(ByVal atRecords As DbUsers(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Integer)
		Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

		Dim drNewRow As DataRow
		Dim intRecords As Integer
		Try

			Using tblSource As DataTable = CreateBulkDeleteTable()

				For Each drRow As DbUsers in atRecords
					drNewRow = tblSource.NewRow
					drRow.SetRowDelete(drNewRow)
					tblSource.Rows.Add(drNewRow)
				Next

				Using sbcCopy As SqlBulkCopy = New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					sbcCopy.DestinationTableName = "#Source"
					For Each objColumn As DataColumn in tblSource.Columns
						sbcCopy.ColumnMappings.Add(New SqlBulkCopyColumnMapping(objColumn.ColumnName, objColumn.ColumnName))
					Next

					sbcCopy.WriteToServer(tblSource)
				End Using
			End Using

			Using cmdDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				intRecords = Await cmdDelete.ExecuteNonQueryAsync()
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		Return intRecords
	End Function

	''' <summary>
	''' Uses the same column layout, key write-back and action counting as ProcessMerge, but reads
	''' the rows asynchronously.
	''' </summary>
	Private Shared Async Function ProcessMergeAsync(ByVal atRecords As DbUsers(), ByVal scMerge As SqlCommand, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task(Of Changes)
		Dim intInserted As Integer, intUpdated As Integer, intDeleted As Integer
		Using sdrMerge As SqlDataReader = Await scMerge.ExecuteReaderAsync()
			Try
				While Await sdrMerge.ReadAsync()
					If Not sdrMerge.IsDBNull(2) Then
						atRecords(CType(sdrMerge.Item(2), Integer)).UserID = CType(sdrMerge.Item(0), Long)
					End If

					Select Case CType(sdrMerge.Item(1), String).ToLowerInvariant
						Case "insert"
							intInserted += 1
						Case "update"
							intUpdated += 1
						Case "delete"
							intDeleted += 1
					End Select
				End While
			Finally
				sdrMerge.Close()
			End Try
		End Using

		Return New Changes(intInserted, intUpdated, intDeleted)
	End Function

	Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		Dim strSql As String = "CREATE TABLE [#Source] ([UserID] BIGINT, [UserName] NVARCHAR(MAX), [UserPassword] NVARCHAR(MAX), [UserIsActive] BIT, [PrivilegeID] BIGINT, [UserGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using cmdTemp As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTemp.CommandTimeout = SQLTIMEOUT
			Await cmdTemp.ExecuteNonQueryAsync()
		End Using
	End Function

	Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		Dim strSql As String = "CREATE TABLE [#Source] ([UserID] BIGINT)"

		Using cmdTemp As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTemp.CommandTimeout = SQLTIMEOUT
			Await cmdTemp.ExecuteNonQueryAsync()
		End Using
	End Function

	Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
		Dim strSql As String = "DROP TABLE [#Source]"
		Using cmdTempDrop As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
			cmdTempDrop.CommandTimeout = SQLTIMEOUT
			Await cmdTempDrop.ExecuteNonQueryAsync()
		End Using
	End Function

	''' <summary>
	''' Reads only the first row: extra rows are ignored, and an empty result gives Nothing.
	''' </summary>
	Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbUsers)
		Dim odcRecord As DbUsers = Nothing
		Using sdrReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				If Await sdrReader.ReadAsync() Then
					odcRecord = New DbUsers(sdrReader)
				End If
			Finally
				sdrReader.Close
			End Try
		End Using

		Return odcRecord
	End Function

	''' <summary>
	''' Builds one record per row in reader order; an empty result gives an empty list, not Nothing.
	''' </summary>
	Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbUsers))
		Dim lstRecords As New List(Of DbUsers)
		Using sdrReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				While Await sdrReader.ReadAsync()
					lstRecords.Add(New DbUsers(sdrReader))
				End While
			Finally
				sdrReader.Close
			End Try
		End Using

		Return lstRecords
	End Function

#End Region

#Region "  Loaders  "

	''' <summary>
	''' Reads only the first row: extra rows are ignored, and an empty result gives Nothing.
	''' </summary>
	Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbUsers
		Dim odcRecord As DbUsers = Nothing
		Using sdrReader As SqlDataReader = scCommand.ExecuteReader
			Try
				If sdrReader.Read Then
					odcRecord = New DbUsers(sdrReader)
				End If
			Finally
				sdrReader.Close
			End Try
		End Using

		Return odcRecord
	End Function

	Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbUsers)
		Dim lstRecords As New List(Of DbUsers)
		Using sdrReader As SqlDataReader = scCommand.ExecuteReader
			Try
				While sdrReader.Read
					lstRecords.Add(New DbUsers(sdrReader))
				End While
			Finally
				sdrReader.Close
			End Try
		End Using

		Return lstRecords
	End Function

	''' <summary>
	''' Sets the type and value together, so a Long key given with SqlDbType.BigInt is sent as
	''' BIGINT.
	''' </summary>
	Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
		Return New SqlParameter(strName, sdtType) With {.Value = objValue}
	End Function

#End Region

#Region "  Commands  "

	Protected Shared Function CreateSelect(ByVal astrWhere As String(), ByVal aspParams As SqlParameter(), ByVal astrSort As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID], [UserGuid]" & vbNewLine & _
			"FROM [xUsers]"

		If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then
			strSql &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
		End If

		If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then
			strSql &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)
		End If

		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		cmdCommand.CommandTimeout = SQLTIMEOUT
		If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then
			cmdCommand.Parameters.AddRange(aspParams)
		End If

		Return cmdCommand
	End Function

	Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "DECLARE @Output TABLE([UserID] BIGINT);" & vbNewLine & _
			"INSERT INTO [xUsers] ([UserName], [UserPassword], [UserIsActive], [PrivilegeID], [UserGuid])" & vbNewLine & _
			"OUTPUT INSERTED.[UserID] INTO @Output" & vbNewLine & _
			"VALUES (@UserName, @UserPassword, @UserIsActive, @PrivilegeID, @UserGuid);" & vbNewLine & _
			"SELECT * FROM @Output"


		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		With cmdCommand
			.CommandTimeout = SQLTIMEOUT
			With .Parameters
				.Add("@UserName", SqlDbType.NVarChar)
				.Add("@UserPassword", SqlDbType.NVarChar)
				.Add("@UserIsActive", SqlDbType.Bit)
				.Add("@PrivilegeID", SqlDbType.BigInt)
				.Add("@UserGuid", SqlDbType.UniqueIdentifier)
			End With
		End With

		Return cmdCommand
	End Function

	Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "UPDATE [xUsers]" & vbNewLine & _
            "SET [UserName] = @UserName, [UserPassword] = @UserPassword, [UserIsActive] = @UserIsActive, [PrivilegeID] = @PrivilegeID, [UserGuid] = @UserGuid" & vbNewLine & _
            "WHERE ([UserID] = @UserID)"

		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		With cmdCommand
			.CommandTimeout = SQLTIMEOUT
			With .Parameters
				.Add("@UserID", SqlDbType.BigInt)
				.Add("@UserName", SqlDbType.NVarChar)
				.Add("@UserPassword", SqlDbType.NVarChar)
				.Add("@UserIsActive", SqlDbType.Bit)
				.Add("@PrivilegeID", SqlDbType.BigInt)
				.Add("@UserGuid", SqlDbType.UniqueIdentifier)
			End With
		End With

		Return cmdCommand
	End Function

	''' <summary>
	''' Removes at most the one row with the given key. Its single parameter is filled by
	''' SetParamsDelete.
	''' </summary>
	Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "DELETE FROM [xUsers]" & vbNewLine & _
			"WHERE [UserID] = @UserID"

		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		With cmdCommand
			.CommandTimeout = SQLTIMEOUT
			With .Parameters
				.Add("@UserID", SqlDbType.BigInt)
			End With
		End With

		Return cmdCommand
	End Function

	''' <summary>
	''' Builds a single MERGE that matches #Source to xUsers on UserID and includes only the
	''' branches asked for. Partition fields, when given, add equalities to the ON clause and limit
	''' deletes to target rows whose fields equal like-named parameters; both callers in this class
	''' pass Nothing.
	''' </summary>
	Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields As String(), ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "DECLARE @Output TABLE([UserID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & _
			"MERGE INTO [xUsers] AS d" & vbNewLine & _
			"USING [#Source] AS s" & vbNewLine & _
			"ON (d.[UserID] = s.[UserID])" & vbNewLine
		
		If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
			strSql &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbNewLine
		End If

		
		' Source rows with no matching UserID are inserted and take their key from the database;
		' this includes new records still holding UserID 0 when no row has that key.
		If blnInsert Then
			strSql &= "WHEN NOT MATCHED BY TARGET" & vbNewLine & _
				"    THEN INSERT ([UserName], [UserPassword], [UserIsActive], [PrivilegeID], [UserGuid])" & vbNewLine & _
				"    VALUES (s.[UserName], s.[UserPassword], s.[UserIsActive], s.[PrivilegeID], s.[UserGuid])" & vbNewLine
		End If

		' Deletes xUsers rows that match no source row; without partition fields this reaches
		' across the whole table.
		If blnDelete Then
			If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
				strSql &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbNewLine
			Else
				strSql &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
			End If
			strSql &= "    THEN DELETE" & vbNewLine
		End If

		If blnUpdate Then
			' A row is updated only when at least one column differs, with NULL counted as equal
			' to NULL. Unchanged rows produce no OUTPUT row and are not counted as updates.
			' COLLATE DATABASE_DEFAULT avoids a collation conflict between the tempdb columns and
			' the xUsers columns. Under a case-insensitive default collation, a change in letter
			' case alone in UserName is not seen as a difference; UserPassword is compared under
			' a binary collation, so any change in it is seen.
			strSql &= "WHEN MATCHED AND ((NOT ((d.[UserName] IS NOT NULL AND s.[UserName] IS NOT NULL AND d.[UserName] COLLATE DATABASE_DEFAULT = s.[UserName] COLLATE DATABASE_DEFAULT) OR (d.[UserName] IS NULL AND s.[UserName] IS NULL))) OR (NOT ((d.[UserPassword] IS NOT NULL AND s.[UserPassword] IS NOT NULL AND d.[UserPassword] COLLATE Latin1_General_BIN2 = s.[UserPassword] COLLATE Latin1_General_BIN2) OR (d.[UserPassword] IS NULL AND s.[UserPassword] IS NULL))) OR (NOT ((d.[UserIsActive] IS NOT NULL AND s.[UserIsActive] IS NOT NULL AND d.[UserIsActive] = s.[UserIsActive]) OR (d.[UserIsActive] IS NULL AND s.[UserIsActive] IS NULL))) OR (NOT ((d.[PrivilegeID] IS NOT NULL AND s.[PrivilegeID] IS NOT NULL AND d.[PrivilegeID] = s.[PrivilegeID]) OR (d.[PrivilegeID] IS NULL AND s.[PrivilegeID] IS NULL))) OR (NOT ((d.[UserGuid] IS NOT NULL AND s.[UserGuid] IS NOT NULL AND d.[UserGuid] = s.[UserGuid]) OR (d.[UserGuid] IS NULL AND s.[UserGuid] IS NULL))))" & vbNewLine & _
				"    THEN UPDATE SET d.[UserName] = s.[UserName], d.[UserPassword] = s.[UserPassword], d.[UserIsActive] = s.[UserIsActive], d.[PrivilegeID] = s.[PrivilegeID], d.[UserGuid] = s.[UserGuid]" & vbNewLine
		End If

		' For inserts and updates, INSERTED.[UserID] is the row's key; for deletes it is NULL, and
		' so is s.[__RecordIndex__]. ProcessMerge reads these three columns by position.
		strSql &= "OUTPUT INSERTED.[UserID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
		strSql &= "SELECT * FROM @Output"

		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		With cmdCommand
			.CommandTimeout = SQLTIMEOUT
		End With

		Return cmdCommand
	End Function

	''' <summary>
	''' Removes each xUsers row whose UserID appears in #Source, and ExecuteNonQuery then reports
	''' how many rows were removed.
	''' </summary>
	Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "DELETE d" & vbNewLine & _
			"FROM [xUsers] d" & vbNewLine & _
			"INNER JOIN [#Source] s ON d.[UserID] = s.[UserID]"

		Dim cmdCommand As New SqlCommand(strSql, scConnection, stTransaction)
		With cmdCommand
			.CommandTimeout = SQLTIMEOUT
		End With

		Return cmdCommand
	End Function

#End Region

#End Region

End Class
