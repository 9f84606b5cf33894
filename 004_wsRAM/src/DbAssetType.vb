' Maps rows of the eaAssetType table to objects that track their own changes, and moves them
' between those objects and SQL Server one at a time or in bulk. Loaders run a SELECT and build
' instances from a data reader by fixed column positions. Save picks INSERT for a new instance, or
' UPDATE for one a setter has marked dirty, and Delete removes a row by key. Bulk operations copy
' records into a session temp table named #Source with SqlBulkCopy, run one MERGE or joined DELETE
' against it, then drop it. Every command shares the caller's connection and optional transaction,
' and the async methods follow the same order of steps.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Raises PropertyChanged from each setter so that bound views see edits. The two private flags
''' decide which SQL statement, if any, a save sends.
''' </summary>
Public Class DbAssetType
	Implements INotifyPropertyChanged

#Region " Properties "

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	''' <summary>
	''' Assigned to CommandTimeout on every command built here. SqlCommand measures CommandTimeout
	''' in seconds, so each command may run for up to 30000 seconds.
	''' </summary>
	Public Const SQLTIMEOUT As Integer = 30000

#End Region

#Region " Attributes "

	''' <summary>
	''' Key column. It stays at its default on a new instance until Save or a bulk merge writes back
	''' the value the database assigned, because the INSERT statements never supply it.
	''' </summary>
	Private m_lngAssetTypeID As Long
	Private m_strAssetTypeName As String
	Private m_strAssetTypeDescription As String
	Private m_strAssetTypeModel As String
	Private m_intAssetTypeLength As Integer
	Private m_intAssetTypeWidth As Integer
	Private m_intAssetTypeHeight As Integer
	Private m_intAssetTypeWeight As Integer
	Private m_intAssetTypeCheckoutLength As Integer
	Private m_lngAssetCategoryID As Long
	Private m_intAssetManufacturerID As Integer
	Private m_lngCompanyID As Long
	Private m_blnAssetTypeIsActive As Boolean
	Private m_gAssetTypeGuid As Guid
	''' <summary>
	''' True only for instances made by the public constructor. It makes Save insert rather than
	''' update and turns the single-record Delete into a no-op. It is cleared after a successful
	''' save or bulk merge.
	''' </summary>
	Private m_blnIsNew As Boolean
	''' <summary>
	''' Set by every setter except AssetTypeID when the value actually changes. When both flags are
	''' false, Save sends nothing and the bulk Save leaves the record out of the upload.
	''' </summary>
	Private m_blnIsDirty As Boolean

#End Region

	''' <summary>
	''' Marks the instance as new, so the first Save inserts it. All other fields keep their type
	''' defaults until properties are assigned.
	''' </summary>
	Public Sub New()
		m_blnIsNew = True
	End Sub

#Region " Constructors "

	''' <summary>
	''' Reads the reader's current row by the positions in Ordinals, so the column list in
	''' CreateSelect must keep the same order. Neither flag is set, so a loaded record counts as
	''' existing and clean. Each CType runs on the raw column value, so a DBNull in any column
	''' throws InvalidCastException here.
	''' </summary>
	Protected Sub New(ByVal drReader As SqlDataReader)
		m_lngAssetTypeID = CType(drReader(Ordinals.AssetTypeID), Long)
		m_strAssetTypeName = CType(drReader(Ordinals.AssetTypeName), String)
		m_strAssetTypeDescription = CType(drReader(Ordinals.AssetTypeDescription), String)
		m_strAssetTypeModel = CType(drReader(Ordinals.AssetTypeModel), String)
		m_intAssetTypeLength = CType(drReader(Ordinals.AssetTypeLength), Integer)
		m_intAssetTypeWidth = CType(drReader(Ordinals.AssetTypeWidth), Integer)
		m_intAssetTypeHeight = CType(drReader(Ordinals.AssetTypeHeight), Integer)
		m_intAssetTypeWeight = CType(drReader(Ordinals.AssetTypeWeight), Integer)
		m_intAssetTypeCheckoutLength = CType(drReader(Ordinals.AssetTypeCheckoutLength), Integer)
		m_lngAssetCategoryID = CType(drReader(Ordinals.AssetCategoryID), Long)
		m_intAssetManufacturerID = CType(drReader(Ordinals.AssetManufacturerID), Integer)
		m_lngCompanyID = CType(drReader(Ordinals.CompanyID), Long)
		m_blnAssetTypeIsActive = CType(drReader(Ordinals.AssetTypeIsActive), Boolean)
		m_gAssetTypeGuid = CType(drReader(Ordinals.AssetTypeGuid), Guid)
	End Sub

#End Region

#Region " Properties "

	''' <summary>
	''' Changing the key raises PropertyChanged but leaves the dirty flag alone. Save and
	''' ProcessMerge assign the generated key through this setter, so listeners are told about new
	''' IDs.
	''' </summary>
	Public Property AssetTypeID() As Long
		Get
			Return m_lngAssetTypeID
		End Get
		Set(Value As Long)
			If Not Object.Equals(m_lngAssetTypeID, Value) Then
				m_lngAssetTypeID = Value
				RaisePropertyChanged("AssetTypeID")
			End If
		End Set
	End Property

	''' <summary>
	''' Every setter below follows this pattern. Object.Equals compares the old and new values, and
	''' only a real change stores the value, sets the dirty flag and raises the event. Assigning an
	''' equal value, or Nothing over Nothing, therefore never causes an UPDATE.
	''' </summary>
	Public Property AssetTypeName() As String
		Get
			Return m_strAssetTypeName
		End Get
		Set(Value As String)
			If Not Object.Equals(m_strAssetTypeName, Value) Then
				m_strAssetTypeName = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeName")
			End If
		End Set
	End Property

	Public Property AssetTypeDescription() As String
		Get
			Return m_strAssetTypeDescription
		End Get
		Set(Value As String)
			If Not Object.Equals(m_strAssetTypeDescription, Value) Then
				m_strAssetTypeDescription = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeDescription")
			End If
		End Set
	End Property

	Public Property AssetTypeModel() As String
		Get
			Return m_strAssetTypeModel
		End Get
		Set(Value As String)
			If Not Object.Equals(m_strAssetTypeModel, Value) Then
				m_strAssetTypeModel = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeModel")
			End If
		End Set
	End Property

	Public Property AssetTypeLength() As Integer
		Get
			Return m_intAssetTypeLength
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetTypeLength, Value) Then
				m_intAssetTypeLength = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeLength")
			End If
		End Set
	End Property

	Public Property AssetTypeWidth() As Integer
		Get
			Return m_intAssetTypeWidth
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetTypeWidth, Value) Then
				m_intAssetTypeWidth = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeWidth")
			End If
		End Set
	End Property

	Public Property AssetTypeHeight() As Integer
		Get
			Return m_intAssetTypeHeight
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetTypeHeight, Value) Then
				m_intAssetTypeHeight = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeHeight")
			End If
		End Set
	End Property

	Public Property AssetTypeWeight() As Integer
		Get
			Return m_intAssetTypeWeight
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetTypeWeight, Value) Then
				m_intAssetTypeWeight = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeWeight")
			End If
		End Set
	End Property

	Public Property AssetTypeCheckoutLength() As Integer
		Get
			Return m_intAssetTypeCheckoutLength
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetTypeCheckoutLength, Value) Then
				m_intAssetTypeCheckoutLength = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeCheckoutLength")
			End If
		End Set
	End Property

	Public Property AssetCategoryID() As Long
		Get
			Return m_lngAssetCategoryID
		End Get
		Set(Value As Long)
			If Not Object.Equals(m_lngAssetCategoryID, Value) Then
				m_lngAssetCategoryID = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetCategoryID")
			End If
		End Set
	End Property

	Public Property AssetManufacturerID() As Integer
		Get
			Return m_intAssetManufacturerID
		End Get
		Set(Value As Integer)
			If Not Object.Equals(m_intAssetManufacturerID, Value) Then
				m_intAssetManufacturerID = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetManufacturerID")
			End If
		End Set
	End Property

	Public Property CompanyID() As Long
		Get
			Return m_lngCompanyID
		End Get
		Set(Value As Long)
			If Not Object.Equals(m_lngCompanyID, Value) Then
				m_lngCompanyID = Value
				m_blnIsDirty = True
				RaisePropertyChanged("CompanyID")
			End If
		End Set
	End Property

	Public Property AssetTypeIsActive() As Boolean
		Get
			Return m_blnAssetTypeIsActive
		End Get
		Set(Value As Boolean)
			If Not Object.Equals(m_blnAssetTypeIsActive, Value) Then
				m_blnAssetTypeIsActive = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeIsActive")
			End If
		End Set
	End Property

	''' <summary>
	''' LoadByGuid looks records up by this column. If several rows share a value, LoadFromCommand
	''' returns only the first one the server sends.
	''' </summary>
	Public Property AssetTypeGuid() As Guid
		Get
			Return m_gAssetTypeGuid
		End Get
		Set(Value As Guid)
			If Not Object.Equals(m_gAssetTypeGuid, Value) Then
				m_gAssetTypeGuid = Value
				m_blnIsDirty = True
				RaisePropertyChanged("AssetTypeGuid")
			End If
		End Set
	End Property

#End Region

#Region " Methods "

	''' <summary>
	''' Handlers receive this instance as the sender. Callers pass property names as string
	''' literals, so renaming a property also means editing its literal.
	''' </summary>
	Protected Sub RaisePropertyChanged(strPropertyName As String)

		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))

	End Sub

	''' <summary>
	''' Fills parameters by position and relies on CreateInsert adding them in exactly this order.
	''' The key is omitted because the database generates it.
	''' </summary>
	Protected Sub SetParamsInsert(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_strAssetTypeName
		scCommand.Parameters(1).Value = m_strAssetTypeDescription
		scCommand.Parameters(2).Value = m_strAssetTypeModel
		scCommand.Parameters(3).Value = m_intAssetTypeLength
		scCommand.Parameters(4).Value = m_intAssetTypeWidth
		scCommand.Parameters(5).Value = m_intAssetTypeHeight
		scCommand.Parameters(6).Value = m_intAssetTypeWeight
		scCommand.Parameters(7).Value = m_intAssetTypeCheckoutLength
		scCommand.Parameters(8).Value = m_lngAssetCategoryID
		scCommand.Parameters(9).Value = m_intAssetManufacturerID
		scCommand.Parameters(10).Value = m_lngCompanyID
		scCommand.Parameters(11).Value = m_blnAssetTypeIsActive
		scCommand.Parameters(12).Value = m_gAssetTypeGuid
	End Sub

	Protected Sub SetParamsUpdate(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngAssetTypeID
		scCommand.Parameters(1).Value = m_strAssetTypeName
		scCommand.Parameters(2).Value = m_strAssetTypeDescription
		scCommand.Parameters(3).Value = m_strAssetTypeModel
		scCommand.Parameters(4).Value = m_intAssetTypeLength
		scCommand.Parameters(5).Value = m_intAssetTypeWidth
		scCommand.Parameters(6).Value = m_intAssetTypeHeight
		scCommand.Parameters(7).Value = m_intAssetTypeWeight
		scCommand.Parameters(8).Value = m_intAssetTypeCheckoutLength
		scCommand.Parameters(9).Value = m_lngAssetCategoryID
		scCommand.Parameters(10).Value = m_intAssetManufacturerID
		scCommand.Parameters(11).Value = m_lngCompanyID
		scCommand.Parameters(12).Value = m_blnAssetTypeIsActive
		scCommand.Parameters(13).Value = m_gAssetTypeGuid
	End Sub

	''' <summary>
	''' Index 0 is the only parameter that CreateDelete defines.
	''' </summary>
	Protected Sub SetParamsDelete(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngAssetTypeID
	End Sub

	''' <summary>
	''' Writes by the same positions the reader constructor uses, which works because
	''' CreateBulkMergeTable adds its columns in Ordinals order. The row has no __RecordIndex__
	''' value; the temp table fills that from its identity column as rows arrive.
	''' </summary>
	Protected Sub SetRowMerge(drRow As DataRow)
		drRow(Ordinals.AssetTypeID) = m_lngAssetTypeID
		drRow(Ordinals.AssetTypeName) = m_strAssetTypeName
		drRow(Ordinals.AssetTypeDescription) = m_strAssetTypeDescription
		drRow(Ordinals.AssetTypeModel) = m_strAssetTypeModel
		drRow(Ordinals.AssetTypeLength) = m_intAssetTypeLength
		drRow(Ordinals.AssetTypeWidth) = m_intAssetTypeWidth
		drRow(Ordinals.AssetTypeHeight) = m_intAssetTypeHeight
		drRow(Ordinals.AssetTypeWeight) = m_intAssetTypeWeight
		drRow(Ordinals.AssetTypeCheckoutLength) = m_intAssetTypeCheckoutLength
		drRow(Ordinals.AssetCategoryID) = m_lngAssetCategoryID
		drRow(Ordinals.AssetManufacturerID) = m_intAssetManufacturerID
		drRow(Ordinals.CompanyID) = m_lngCompanyID
		drRow(Ordinals.AssetTypeIsActive) = m_blnAssetTypeIsActive
		drRow(Ordinals.AssetTypeGuid) = m_gAssetTypeGuid
	End Sub

	''' <summary>
	''' Only the key is needed for the join in CreateBulkDelete.
	''' </summary>
	Protected Sub SetRowDelete(drRow As DataRow)
		drRow(Ordinals.AssetTypeID) = m_lngAssetTypeID
	End Sub

	''' <summary>
	''' No filter, parameters or sort are passed, so rows come back in whatever order the server
	''' chooses. An empty table yields an empty list, not Nothing.
	''' </summary>
	Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbAssetType)

		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return LoadFromCommandList(scCommand)
		End Using

	End Function

	''' <summary>
	''' The ID is sent as a BigInt parameter rather than being pasted into the SQL. Returns Nothing
	''' when no row matches.
	''' </summary>
	Public Shared Function LoadByID(lngAssetTypeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbAssetType

		Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetTypeID] = @AssetTypeID"}, New SqlParameter() {CreateParam("@AssetTypeID", SqlDbType.BigInt, lngAssetTypeID)}, Nothing, scConnection, stTransaction)
			Return LoadFromCommand(scCommand)
		End Using

	End Function

	Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)

		If m_blnIsNew Then

			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				Me.AssetTypeID = CType(scCommand.ExecuteScalar(), Long)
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
	''' An unsaved record has no row to remove, so nothing is sent for it. Neither flag changes
	''' after the delete runs.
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
	''' Uploads only new or dirty records and merges with insert and update enabled but delete
	''' disabled, so table rows missing from the list are kept. For example, five records of which
	''' two are new and one is dirty send three rows. Records skipped here keep their flags.
	''' </summary>
	Public Shared Function Save(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes

		' Matches are collected in list order, and ToArray keeps that order. The order matters
		' because ProcessMerge treats each array position as the __RecordIndex__ that the temp
		' table assigned to that row.
		Dim llstTemp As New LinkedList(Of DbAssetType)
		For Each dbRecord As DbAssetType In lstRecords
			If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
				llstTemp.AddLast(dbRecord)
			End If
		Next
		Return BulkMerge(llstTemp.ToArray(), True, True, False, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Sends the whole list with delete enabled and no partition fields. Any eaAssetType row whose
	''' key is not among the uploaded records is therefore deleted, whatever its CompanyID, and an
	''' empty list deletes every row in the table.
	''' </summary>
	Public Shared Function Sync(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes

		Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Returns the number of rows the DELETE affected. Keys that no longer exist are ignored, and
	''' the records' flags are not changed.
	''' </summary>
	Public Shared Function Delete(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer

		Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)

	End Function


	''' <summary>
	''' The temp table is created outside the Try, so a failed CREATE leaves nothing to drop. Once
	''' the table exists, the Finally drops it even when the upload or the merge throws, which
	''' leaves the name #Source free for a later call on the same connection. Flags are reset only
	''' after the merge succeeds, and every record in the array is marked clean, including rows the
	''' MERGE skipped because nothing differed.
	''' </summary>
	Private Shared Function BulkMerge(atRecords As DbAssetType(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes

		CreateMergeSourceTempTable(scConnection, stTransaction)

		Dim objResult As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				objResult = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		For Each dbRecord As DbAssetType In atRecords
			dbRecord.m_blnIsNew = False
			dbRecord.m_blnIsDirty = False
		Next
		Return objResult

	End Function

	''' <summary>
	''' Follows the same create, upload and drop order as BulkMerge, using a one-column #Source.
	''' Even when the list holds a key twice, the join deletes each target row only once. The
	''' Finally still runs before the Return value leaves the method.
	''' </summary>
	Private Shared Function BulkDelete(atRecords As DbAssetType(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer

		CreateDeleteSourceTempTable(scConnection, stTransaction)

		Try
			Using dt As DataTable = CreateBulkDeleteTable()
				For Each dbRecord As DbAssetType In atRecords
					Dim dr As DataRow = dt.NewRow()
					dbRecord.SetRowDelete(dr)
					dt.Rows.Add(dr)
				Next
				' Columns are mapped by name, so the DataTable column names must match the #Source
				' column names exactly.
				Using bcpSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					bcpSource.DestinationTableName = "#Source"
					For Each dcColumn As DataColumn In dt.Columns
						bcpSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
					Next
					bcpSource.WriteToServer(dt)
				End Using
			End Using

			Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				Return scDelete.ExecuteNonQuery()
			End Using

		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

	End Function

	''' <summary>
	''' Each output row holds the key, the action and the source position. Position and key are NULL
	''' for deleted rows, which have no source row, so only inserts and updates write back an ID.
	''' For example, if positions 0 and 2 were inserted, the rows (41, INSERT, 0) and (42, INSERT,
	''' 2) assign 41 and 42 to those two records.
	''' </summary>
	Private Shared Function ProcessMerge(atRecords As DbAssetType(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes

		Dim intInserted As Integer
		Dim intUpdated As Integer
		Dim intDeleted As Integer

		Using drItems As SqlDataReader = scMerge.ExecuteReader()
			Try
				While drItems.Read()
					If Not drItems.IsDBNull(2) Then atRecords(CType(drItems(2), Integer)).AssetTypeID = CType(drItems(0), Long)
					' $action arrives as INSERT, UPDATE or DELETE. Lowercasing it lets the Case
					' labels match.
					Select Case CType(drItems(1), String).ToLowerInvariant()
						Case "insert"
							intInserted += 1
						Case "update"
							intUpdated += 1
						Case "delete"
							intDeleted += 1
					End Select
				End While
			Finally
				drItems.Close()
			End Try
		End Using

		Return New Changes(intInserted, intUpdated, intDeleted)

	End Function

	''' <summary>
	''' Rows are added in array order, and the temp table's identity column numbers them 0, 1, 2 and
	''' so on as they arrive. The async merge calls this same synchronous upload.
	''' </summary>
	Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbAssetType(), scConnection As SqlConnection, stTransaction As SqlTransaction)

		Using dt As DataTable = CreateBulkMergeTable()

			For Each dbRecord As DbAssetType In atRecords
				Dim dr As DataRow = dt.NewRow()
				dbRecord.SetRowMerge(dr)
				dt.Rows.Add(dr)
			Next
			' Mapping by name lets #Source keep its extra __RecordIndex__ column. That column is
			' left unmapped, so it fills itself from its identity.
			Using bcpSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
				bcpSource.DestinationTableName = "#Source"
				For Each dcColumn As DataColumn In dt.Columns
					bcpSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
				Next
				bcpSource.WriteToServer(dt)
			End Using

		End Using

	End Sub

	''' <summary>
	''' A single-# table exists only in this connection's session, so the upload, the MERGE and the
	''' DROP must all run on this same open connection. The CREATE fails if #Source already exists
	''' in the session. IDENTITY(0, 1) makes each row's __RecordIndex__ equal its array position.
	''' </summary>
	Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)

		Const strCreateSQL As String = "CREATE TABLE [#Source] ([AssetTypeID] BIGINT, [AssetTypeName] NVARCHAR(MAX), [AssetTypeDescription] NVARCHAR(MAX), [AssetTypeModel] NVARCHAR(MAX), [AssetTypeLength] INT, [AssetTypeWidth] INT, [AssetTypeHeight] INT, [AssetTypeWeight] INT, [AssetTypeCheckoutLength] INT, [AssetCategoryID] BIGINT, [AssetManufacturerID] INT, [CompanyID] BIGINT, [AssetTypeIsActive] BIT, [AssetTypeGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using scCommand As New SqlCommand(strCreateSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using

	End Sub

	''' <summary>
	''' The single key column matches the one-column DataTable built by CreateBulkDeleteTable.
	''' </summary>
	Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)

		Const strCreateSQL As String = "CREATE TABLE [#Source] ([AssetTypeID] BIGINT)"

		Using scCommand As New SqlCommand(strCreateSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using

	End Sub

	''' <summary>
	''' Both bulk paths call this from their Finally blocks, including the async versions.
	''' </summary>
	Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)

		Const strDropSQL As String = "DROP TABLE [#Source]"

		Using scCommand As New SqlCommand(strDropSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using

	End Sub

	''' <summary>
	''' Column names must equal the #Source names because the bulk copy maps by name, and column
	''' order must follow Ordinals because SetRowMerge writes by position. The DataTable's own name
	''' plays no part in the copy.
	''' </summary>
	Private Shared Function CreateBulkMergeTable() As DataTable

		Dim dtTable As New DataTable("eaAssetType")
		dtTable.Columns.Add("AssetTypeID", GetType(Long))
		dtTable.Columns.Add("AssetTypeName", GetType(String))
		dtTable.Columns.Add("AssetTypeDescription", GetType(String))
		dtTable.Columns.Add("AssetTypeModel", GetType(String))
		dtTable.Columns.Add("AssetTypeLength", GetType(Integer))
		dtTable.Columns.Add("AssetTypeWidth", GetType(Integer))
		dtTable.Columns.Add("AssetTypeHeight", GetType(Integer))
		dtTable.Columns.Add("AssetTypeWeight", GetType(Integer))
		dtTable.Columns.Add("AssetTypeCheckoutLength", GetType(Integer))
		dtTable.Columns.Add("AssetCategoryID", GetType(Long))
		dtTable.Columns.Add("AssetManufacturerID", GetType(Integer))
		dtTable.Columns.Add("CompanyID", GetType(Long))
		dtTable.Columns.Add("AssetTypeIsActive", GetType(Boolean))
		dtTable.Columns.Add("AssetTypeGuid", GetType(Guid))
		Return dtTable

	End Function

	''' <summary>
	''' The key is the only column, matching the single-column #Source used for deletes.
	''' </summary>
	Private Shared Function CreateBulkDeleteTable() As DataTable

		Dim dtTable As New DataTable("eaAssetType")
		dtTable.Columns.Add("AssetTypeID", GetType(Long))
		Return dtTable

	End Function

	''' <summary>
	''' Reads at most one row and ignores any others. Returns Nothing when the result set is empty.
	''' </summary>
	Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbAssetType

		Dim dbAssetType As DbAssetType = Nothing
		Using drReader As SqlDataReader = scCommand.ExecuteReader()
			Try
				If drReader.Read() Then
					dbAssetType = New DbAssetType(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using

		Return dbAssetType

	End Function

	''' <summary>
	''' Builds one instance per row in the order the reader returns them. A query with no rows gives
	''' an empty list.
	''' </summary>
	Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbAssetType)

		Dim lstTemp As New List(Of DbAssetType)
		Using drReader As SqlDataReader = scCommand.ExecuteReader()
			Try
				While drReader.Read()
					lstTemp.Add(New DbAssetType(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using

		Return lstTemp

	End Function

	''' <summary>
	''' Sets the value together with an explicit SqlDbType, so the type is not inferred from the
	''' value.
	''' </summary>
	Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter

		Return New SqlParameter(strName, sdtType) With {.Value = objValue}

	End Function

	Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(), astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Dim strSQL As String = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive], [AssetTypeGuid]" & vbNewLine &
					  "FROM [eaAssetType]"

		' Nothing and an empty array are treated alike: no WHERE clause is added.
		If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then strSQL += vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
		If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then strSQL += vbNewLine & "ORDER BY " & String.Join(", ", astrSort)

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
		scCommand.CommandTimeout = SQLTIMEOUT
		If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then scCommand.Parameters.AddRange(aspParams)

		Return scCommand

	End Function

	''' <summary>
	''' OUTPUT INTO a table variable, followed by a SELECT, returns the generated key as a one-row
	''' result set, which Save reads with ExecuteScalar. Parameters are added in the order that
	''' SetParamsInsert fills them by index.
	''' </summary>
	Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Const strSQL As String = "DECLARE @Output TABLE([AssetTypeID] BIGINT);" & vbNewLine &
								 "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive], [AssetTypeGuid])" & vbNewLine &
								 "OUTPUT INSERTED.[AssetTypeID] INTO @Output" & vbNewLine &
								 "VALUES (@AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive, @AssetTypeGuid);" & vbNewLine &
								 "SELECT * FROM @Output"

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
		scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int)
		scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit)
		scCommand.Parameters.Add("@AssetTypeGuid", SqlDbType.UniqueIdentifier)

		Return scCommand

	End Function

	Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Const strSQL As String = "UPDATE [eaAssetType]" & vbNewLine &
								 "SET [AssetTypeName] = @AssetTypeName, [AssetTypeDescription] = @AssetTypeDescription, [AssetTypeModel] = @AssetTypeModel, [AssetTypeLength] = @AssetTypeLength, [AssetTypeWidth] = @AssetTypeWidth, [AssetTypeHeight] = @AssetTypeHeight, [AssetTypeWeight] = @AssetTypeWeight, [AssetTypeCheckoutLength] = @AssetTypeCheckoutLength, [AssetCategoryID] = @AssetCategoryID, [AssetManufacturerID] = @AssetManufacturerID, [CompanyID] = @CompanyID, [AssetTypeIsActive] = @AssetTypeIsActive, [AssetTypeGuid] = @AssetTypeGuid" & vbNewLine &
								 "WHERE ([AssetTypeID] = @AssetTypeID)"

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
		scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar)
		scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int)
		scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int)
		scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt)
		scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit)
		scCommand.Parameters.Add("@AssetTypeGuid", SqlDbType.UniqueIdentifier)

		Return scCommand

	End Function

	''' <summary>
	''' Removes at most one row, because the WHERE clause compares the key column.
	''' </summary>
	Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Const strSQL As String = "DELETE FROM [eaAssetType]" & vbNewLine &
								 "WHERE [AssetTypeID] = @AssetTypeID"

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
		scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt)

		Return scCommand

	End Function

	''' <summary>
	''' Rows match on key only. A new record still carries its default key in #Source, so it falls
	''' to NOT MATCHED BY TARGET and is inserted unless a table row already has that key. Each
	''' partition field would add an equality to the ON clause and narrow the delete clause. The
	''' callers here pass Nothing, so only the key comparison is used.
	''' </summary>
	Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Dim strSQL As String = "DECLARE @Output TABLE([AssetTypeID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine &
							   "MERGE INTO [eaAssetType] AS d" & vbNewLine &
							   "USING [#Source] AS s" & vbNewLine &
							   "ON (d.[AssetTypeID] = s.[AssetTypeID])" & vbNewLine
		If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
			strSQL += "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) ("d.[" & strField & "] = s.[" & strField & "]")).ToArray()) & ")" & vbNewLine
		End If

		If blnInsert Then
			strSQL += "WHEN NOT MATCHED BY TARGET" & vbNewLine
			strSQL += "    THEN INSERT ([AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive], [AssetTypeGuid])" & vbNewLine
			strSQL += "    VALUES (s.[AssetTypeName], s.[AssetTypeDescription], s.[AssetTypeModel], s.[AssetTypeLength], s.[AssetTypeWidth], s.[AssetTypeHeight], s.[AssetTypeWeight], s.[AssetTypeCheckoutLength], s.[AssetCategoryID], s.[AssetManufacturerID], s.[CompanyID], s.[AssetTypeIsActive], s.[AssetTypeGuid])" & vbNewLine
		End If

		' Without partition fields, NOT MATCHED BY SOURCE covers every table row whose key is
		' absent from #Source.
		If blnDelete Then
			If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
				strSQL += "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) ("d.[" & strField & "] = @" & strField)).ToArray()) & ")" & vbNewLine
			Else
				strSQL += "WHEN NOT MATCHED BY SOURCE" & vbNewLine
			End If
			strSQL += "    THEN DELETE" & vbNewLine
		End If

		' A matched row is updated only when at least one column differs. Two NULLs count as
		' equal, and strings are compared under the database default collation. For example,
		' AssetTypeWeight 10 against 12 fails that column's equality test, its NOT turns true and
		' the row updates. Identical rows produce neither an UPDATE nor an output row.
		If blnUpdate Then
			strSQL += "WHEN MATCHED AND ((NOT ((d.[AssetTypeName] IS NOT NULL AND s.[AssetTypeName] IS NOT NULL AND d.[AssetTypeName] COLLATE DATABASE_DEFAULT = s.[AssetTypeName] COLLATE DATABASE_DEFAULT) OR (d.[AssetTypeName] IS NULL AND s.[AssetTypeName] IS NULL))) OR (NOT ((d.[AssetTypeDescription] IS NOT NULL AND s.[AssetTypeDescription] IS NOT NULL AND d.[AssetTypeDescription] COLLATE DATABASE_DEFAULT = s.[AssetTypeDescription] COLLATE DATABASE_DEFAULT) OR (d.[AssetTypeDescription] IS NULL AND s.[AssetTypeDescription] IS NULL))) OR (NOT ((d.[AssetTypeModel] IS NOT NULL AND s.[AssetTypeModel] IS NOT NULL AND d.[AssetTypeModel] COLLATE DATABASE_DEFAULT = s.[AssetTypeModel] COLLATE DATABASE_DEFAULT) OR (d.[AssetTypeModel] IS NULL AND s.[AssetTypeModel] IS NULL))) OR (NOT ((d.[AssetTypeLength] IS NOT NULL AND s.[AssetTypeLength] IS NOT NULL AND d.[AssetTypeLength] = s.[AssetTypeLength]) OR (d.[AssetTypeLength] IS NULL AND s.[AssetTypeLength] IS NULL))) OR (NOT ((d.[AssetTypeWidth] IS NOT NULL AND s.[AssetTypeWidth] IS NOT NULL AND d.[AssetTypeWidth] = s.[AssetTypeWidth]) OR (d.[AssetTypeWidth] IS NULL AND s.[AssetTypeWidth] IS NULL))) OR (NOT ((d.[AssetTypeHeight] IS NOT NULL AND s.[AssetTypeHeight] IS NOT NULL AND d.[AssetTypeHeight] = s.[AssetTypeHeight]) OR (d.[AssetTypeHeight] IS NULL AND s.[AssetTypeHeight] IS NULL))) OR (NOT ((d.[AssetTypeWeight] IS NOT NULL AND s.[AssetTypeWeight] IS NOT NULL AND d.[AssetTypeWeight] = s.[AssetTypeWeight]) OR (d.[AssetTypeWeight] IS NULL AND s.[AssetTypeWeight] IS NULL))) OR (NOT ((d.[AssetTypeCheckoutLength] IS NOT NULL AND s.[AssetTypeCheckoutLength] IS NOT NULL AND d.[AssetTypeCheckoutLength] = s.[AssetTypeCheckoutLength]) OR (d.[AssetTypeCheckoutLength] IS NULL AND s.[AssetTypeCheckoutLength] IS NULL))) OR (NOT ((d.[AssetCategoryID] IS NOT NULL AND s.[AssetCategoryID] IS NOT NULL AND d.[AssetCategoryID] = s.[AssetCategoryID]) OR (d.[AssetCategoryID] IS NULL AND s.[AssetCategoryID] IS NULL))) OR (NOT ((d.[AssetManufacturerID] IS NOT NULL AND s.[AssetManufacturerID] IS NOT NULL AND d.[AssetManufacturerID] = s.[AssetManufacturerID]) OR (d.[AssetManufacturerID] IS NULL AND s.[AssetManufacturerID] IS NULL))) OR (NOT ((d.[CompanyID] IS NOT NULL AND s.[CompanyID] IS NOT NULL AND d.[CompanyID] = s.[CompanyID]) OR (d.[CompanyID] IS NULL AND s.[CompanyID] IS NULL))) OR (NOT ((d.[AssetTypeIsActive] IS NOT NULL AND s.[AssetTypeIsActive] IS NOT NULL AND d.[AssetTypeIsActive] = s.[AssetTypeIsActive]) OR (d.[AssetTypeIsActive] IS NULL AND s.[AssetTypeIsActive] IS NULL))) OR (NOT ((d.[AssetTypeGuid] IS NOT NULL AND s.[AssetTypeGuid] IS NOT NULL AND d.[AssetTypeGuid] = s.[AssetTypeGuid]) OR (d.[AssetTypeGuid] IS NULL AND s.[AssetTypeGuid] IS NULL))))" & vbNewLine
			strSQL += "    THEN UPDATE SET d.[AssetTypeName] = s.[AssetTypeName], d.[AssetTypeDescription] = s.[AssetTypeDescription], d.[AssetTypeModel] = s.[AssetTypeModel], d.[AssetTypeLength] = s.[AssetTypeLength], d.[AssetTypeWidth] = s.[AssetTypeWidth], d.[AssetTypeHeight] = s.[AssetTypeHeight], d.[AssetTypeWeight] = s.[AssetTypeWeight], d.[AssetTypeCheckoutLength] = s.[AssetTypeCheckoutLength], d.[AssetCategoryID] = s.[AssetCategoryID], d.[AssetManufacturerID] = s.[AssetManufacturerID], d.[CompanyID] = s.[CompanyID], d.[AssetTypeIsActive] = s.[AssetTypeIsActive], d.[AssetTypeGuid] = s.[AssetTypeGuid]" & vbNewLine
		End If
		' The output column order must stay key, action, position, because ProcessMerge reads them
		' by positions 0, 1 and 2.
		strSQL += "OUTPUT INSERTED.[AssetTypeID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
		strSQL += "SELECT * FROM @Output"

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
		Return scCommand

	End Function

	''' <summary>
	''' The inner join limits the delete to keys present in #Source, so an empty upload deletes
	''' nothing.
	''' </summary>
	Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

		Const strSQL As String = "DELETE d" & vbNewLine &
								 "FROM [eaAssetType] d" & vbNewLine &
								 "INNER JOIN [#Source] s ON d.[AssetTypeID] = s.[AssetTypeID]"

		Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
		Return scCommand

	End Function

#Region " Non-Key Loaders "

	''' <summary>
	''' Compares against a UniqueIdentifier parameter. Returns Nothing when no row has this value.
	''' </summary>
	Public Shared Function LoadByGuid(gidAssetTypeGuid As Guid, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbAssetType

		Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetTypeGuid] = @AssetTypeGuid"}, New SqlParameter() {CreateParam("@AssetTypeGuid", SqlDbType.UniqueIdentifier, gidAssetTypeGuid)}, Nothing, scConnection, stTransaction)
			Return LoadFromCommand(scCommand)
		End Using

	End Function

#End Region

#End Region

#Region " Nested Types "

	''' <summary>
	''' Column positions shared by the reader constructor and SetRowMerge. They must follow the
	''' SELECT list in CreateSelect and the column order in CreateBulkMergeTable. The private
	''' constructor prevents instances.
	''' </summary>
	Protected NotInheritable Class Ordinals

		Public Const AssetTypeID As Integer = 0
		Public Const AssetTypeName As Integer = 1
		Public Const AssetTypeDescription As Integer = 2
		Public Const AssetTypeModel As Integer = 3
		Public Const AssetTypeLength As Integer = 4
		Public Const AssetTypeWidth As Integer = 5
		Public Const AssetTypeHeight As Integer = 6
		Public Const AssetTypeWeight As Integer = 7
		Public Const AssetTypeCheckoutLength As Integer = 8
		Public Const AssetCategoryID As Integer = 9
		Public Const AssetManufacturerID As Integer = 10
		Public Const CompanyID As Integer = 11
		Public Const AssetTypeIsActive As Integer = 12
		Public Const AssetTypeGuid As Integer = 13

		Private Sub New()
		End Sub

	End Class

	''' <summary>
	''' Total is computed once, in the constructor. The fields are writable, so changing one
	''' afterwards does not update Total, and the default value of the structure has all four fields
	''' at zero.
	''' </summary>
	Public Structure Changes
		Public Total As Integer
		Public Inserted As Integer
		Public Updated As Integer
		Public Deleted As Integer
		Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
			Me.Total = intInserted + intUpdated + intDeleted
			Me.Inserted = intInserted
			Me.Updated = intUpdated
			Me.Deleted = intDeleted
		End Sub
	End Structure

#End Region

#Region " Async Methods "

	''' <summary>
	''' Same single-row rule as LoadFromCommand, but the execute and read calls are awaited.
	''' </summary>
	Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbAssetType)

		Dim dbAssetType As DbAssetType = Nothing
		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				If Await drReader.ReadAsync() Then
					dbAssetType = New DbAssetType(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using

		Return dbAssetType

	End Function

	''' <summary>
	''' Same as LoadFromCommandList, but each read is awaited.
	''' </summary>
	Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbAssetType))

		Dim lstTemp As New List(Of DbAssetType)
		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				While Await drReader.ReadAsync()
					lstTemp.Add(New DbAssetType(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using

		Return lstTemp

	End Function

	''' <summary>
	''' Awaits the load inside the Using, so the command stays alive until the reader has finished.
	''' </summary>
	Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbAssetType))

		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandListAsync(scCommand)
		End Using

	End Function

	''' <summary>
	''' Like LoadByID, returns Nothing when no row matches.
	''' </summary>
	Public Shared Async Function LoadByIDAsync(lngAssetTypeID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbAssetType)

		Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetTypeID] = @AssetTypeID"}, New SqlParameter() {CreateParam("@AssetTypeID", SqlDbType.BigInt, lngAssetTypeID)}, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandAsync(scCommand)
		End Using

	End Function

	''' <summary>
	''' Same branches and flag handling as Save. The flags change only after the awaited command
	''' completes without throwing.
	''' </summary>
	Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task

		If m_blnIsNew Then

			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				Me.AssetTypeID = CType(Await scCommand.ExecuteScalarAsync(), Long)
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using

		ElseIf m_blnIsDirty Then

			Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
				SetParamsUpdate(scCommand)
				Await scCommand.ExecuteNonQueryAsync()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using

		End If

	End Function

	''' <summary>
	''' Like Delete, sends nothing for an unsaved record and leaves the flags unchanged.
	''' </summary>
	Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task

		If Not m_blnIsNew Then
			Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
				SetParamsDelete(scCommand)
				Await scCommand.ExecuteNonQueryAsync()
			End Using
		End If

	End Function

	''' <summary>
	''' Same filtering as the bulk Save: only new or dirty records are merged, and the delete clause
	''' is off.
	''' </summary>
	Public Shared Async Function SaveAsync(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

		Dim llstTemp As New LinkedList(Of DbAssetType)
		For Each dbRecord As DbAssetType In lstRecords
			If dbRecord.m_blnIsNew OrElse dbRecord.m_blnIsDirty Then
				llstTemp.AddLast(dbRecord)
			End If
		Next
		Return Await BulkMergeAsync(llstTemp.ToArray(), True, True, False, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Same full-table effect as Sync: keys missing from the list are deleted.
	''' </summary>
	Public Shared Async Function SyncAsync(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)

		Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)

	End Function

	''' <summary>
	''' Returns the affected row count, exactly as the synchronous bulk Delete does.
	''' </summary>
	Public Shared Async Function DeleteAsync(lstRecords As List(Of DbAssetType), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)

		Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)

	End Function


	''' <summary>
	''' Same order as BulkMerge. The table create and the merge reader are awaited, while the row
	''' upload and the final drop run synchronously on the same connection.
	''' </summary>
	Private Shared Async Function BulkMergeAsync(atRecords As DbAssetType(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)

		Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

		Dim objResult As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				objResult = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		For Each dbRecord As DbAssetType In atRecords
			dbRecord.m_blnIsNew = False
			dbRecord.m_blnIsDirty = False
		Next
		Return objResult

	End Function

	''' <summary>
	''' Mirrors BulkDelete. The create and the final DELETE are awaited, while the bulk copy and the
	''' drop are synchronous.
	''' </summary>
	Private Shared Async Function BulkDeleteAsync(atRecords As DbAssetType(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)

		Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

		Try
			Using dt As DataTable = CreateBulkDeleteTable()
				For Each dbRecord As DbAssetType In atRecords
					Dim dr As DataRow = dt.NewRow()
					dbRecord.SetRowDelete(dr)
					dt.Rows.Add(dr)
				Next
				Using bcpSource As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					bcpSource.DestinationTableName = "#Source"
					For Each dcColumn As DataColumn In dt.Columns
						bcpSource.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
					Next
					bcpSource.WriteToServer(dt)
				End Using
			End Using

			Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				Return Await scDelete.ExecuteNonQueryAsync()
			End Using

		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

	End Function

	''' <summary>
	''' Same write-back and counting as ProcessMerge. Rows with a NULL position come from deletes
	''' and are only counted.
	''' </summary>
	Private Shared Async Function ProcessMergeAsync(atRecords As DbAssetType(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)

		Dim intInserted As Integer
		Dim intUpdated As Integer
		Dim intDeleted As Integer

		Using drItems As SqlDataReader = Await scMerge.ExecuteReaderAsync()
			Try
				While Await drItems.ReadAsync()
					If Not drItems.IsDBNull(2) Then atRecords(CType(drItems(2), Integer)).AssetTypeID = CType(drItems(0), Long)
					Select Case CType(drItems(1), String).ToLowerInvariant()
						Case "insert"
							intInserted += 1
						Case "update"
							intUpdated += 1
						Case "delete"
							intDeleted += 1
					End Select
				End While
			Finally
				drItems.Close()
			End Try
		End Using

		Return New Changes(intInserted, intUpdated, intDeleted)

	End Function


	''' <summary>
	''' Same temp table definition as CreateMergeSourceTempTable. Both must stay identical for the
	''' shared upload and merge code to work.
	''' </summary>
	Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task

		Const strCreateSQL As String = "CREATE TABLE [#Source] ([AssetTypeID] BIGINT, [AssetTypeName] NVARCHAR(MAX), [AssetTypeDescription] NVARCHAR(MAX), [AssetTypeModel] NVARCHAR(MAX), [AssetTypeLength] INT, [AssetTypeWidth] INT, [AssetTypeHeight] INT, [AssetTypeWeight] INT, [AssetTypeCheckoutLength] INT, [AssetCategoryID] BIGINT, [AssetManufacturerID] INT, [CompanyID] BIGINT, [AssetTypeIsActive] BIT, [AssetTypeGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using scCommand As New SqlCommand(strCreateSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using

	End Function

	''' <summary>
	''' Same single-column #Source as the synchronous delete path.
	''' </summary>
	Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task

		Const strCreateSQL As String = "CREATE TABLE [#Source] ([AssetTypeID] BIGINT)"

		Using scCommand As New SqlCommand(strCreateSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using

	End Function

	''' <summary>
	''' Sends the same DROP as DropSourceTempTable, but awaits its completion.
	''' </summary>
	Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task

		Const strDropSQL As String = "DROP TABLE [#Source]"

		Using scCommand As New SqlCommand(strDropSQL, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using

	End Function

#End Region


End Class
