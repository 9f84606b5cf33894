' Loads rows of the eaMobileNewAssetType table into a typed data set and writes changed rows back
' to SQL Server through the Deklarit data layer. The Fill, count and Update methods rebuild their
' working state through InitializeMembers and dispose the data store through Cleanup when done.
' Reads build a SELECT over the whole table, by ID or by AssetCategoryID, optionally paged. Each
' reader row is copied into the shared field roweaMobileNewAssetType and appended to the table.
' Update walks the table in one transaction and sends each changed row to insert, update or
' delete. Each of those statements is preceded by an optimistic concurrency check against the
' originals captured in ReadRowEamobilenewassettype, and is bracketed by the Updating and Updated
' events.
Option Strict Off
Option Explicit On

Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Implements both IDataAdapter and IeaMobileNewAssetTypeDataAdapter. The typed overloads do the
''' work; the IDataAdapter members either forward to them or return fixed values.
''' </summary>
Public Class eaMobileNewAssetTypeDataAdapter
	Implements System.Data.IDataAdapter, IeaMobileNewAssetTypeDataAdapter

#Region "DataSet"
	''' <summary>
	''' Data set the current call reads into or writes from. InitializeMembers replaces it with an
	''' empty one, and each Fill or Update then points it at the caller's set.
	''' </summary>
	Private eaMobileNewAssetTypeSet As ZenlaRix.eaMobileNewAssetTypeDataSet
#End Region

#Region "Locals"
	''' <summary>
	''' Transaction that data store connections are requested against. When it is still Nothing,
	''' Initialize takes it from the thread's named data slot.
	''' </summary>
	Dim daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' Row the private load and save methods work on. During loads it is a detached row that
	''' receives reader values before being added. During Update it is the For Each loop variable,
	''' so every helper sees the row being saved.
	''' </summary>
	Dim roweaMobileNewAssetType As eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow
	''' <summary>
	''' Stays Nothing until GetFillParameters creates it. Once set, the parameterless typed Fill
	''' loads only the ID held in its first element.
	''' </summary>
	Dim fillDataParameters As System.Data.Common.DbParameter()
	''' <summary>
	''' The column order here fixes the reader ordinals 0 to 4 used in ScanLoadEamobilenewassettype,
	''' so the two must change together.
	''' </summary>
	Private ReadOnly m_SelectString56 As String = "TM1.[MobileNewAssetTypeID], TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], TM1.[AssetCategoryID]"
#End Region

#Region "Class Events"
	''' <summary>
	''' Signature shared by the Updating and Updated events; the args carry the row and the
	''' statement type.
	''' </summary>
	Public Delegate Sub eaMobileNewAssetTypeUpdateEventHandler(ByVal sender As Object, ByVal e As eaMobileNewAssetTypeEventArgs)

	''' <summary>
	''' Raised after the insert, update or delete statement has run for a row, still inside Update's
	''' transaction and before Commit.
	''' </summary>
	Public Event eaMobileNewAssetTypeUpdated As eaMobileNewAssetTypeUpdateEventHandler
	''' <summary>
	''' Raised from AfterConfirmEamobilenewassettype after the concurrency check and before the SQL
	''' statement is built, with Gx_mode as the statement type.
	''' </summary>
	Public Event eaMobileNewAssetTypeUpdating As eaMobileNewAssetTypeUpdateEventHandler

	''' <summary>
	''' Event payload: StatementType is fixed at construction, while Row also has a setter.
	''' </summary>
	Public Class eaMobileNewAssetTypeEventArgs
		Inherits System.EventArgs
		Dim m_statementType As System.Data.StatementType
		Dim m_dataRow As eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow

		Public Sub New(ByVal row As eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow, ByVal statementType As System.Data.StatementType)
			MyBase.New()
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Public Property Row() As eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow)
				m_dataRow = Value
			End Set
		End Property
	End Class
#End Region

	''' <summary>
	''' Resets per-call state. It creates a fresh empty data set, clears counters and originals via
	''' Initialize, and builds a new SqlClient data store from the configured connection string and
	''' the transaction slot name.
	''' </summary>
	Private Sub InitializeMembers()
		Me.eaMobileNewAssetTypeSet = New eaMobileNewAssetTypeDataSet
		Me.Initialize()
		Me.dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", _
			Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub


#Region "Transaction"
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
#End Region

#Region "IDataAdapter Interface"
	''' <summary>
	''' Always reports Passthrough and discards any assigned value.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore; the setter does nothing.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on every read, so mappings added to it are neither kept nor
	''' used.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Reads no schema from the database: it returns the tables already in the data set, or an
	''' empty array when there are none, and ignores schemaType.
	''' </summary>
	Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, _
		ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tableCollection(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tableCollection, 0)
		Return tableCollection
	End Function
#End Region

	''' <summary>
	''' Takes the key from the record's MobileNewAssetTypeID field and loads that one row. A missing
	''' field or a value not convertible to Long throws before any database access.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, _
		ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, _
			CType(dataRecord("MobileNewAssetTypeID"), Long))
	End Function

	''' <summary>
	''' Same as the IDataRecord overload, but reads the key from a DataRow.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, _
		ByVal dataRecord As System.Data.DataRow) As Integer
		Return Fill(dataSet, _
			CType(dataRecord("MobileNewAssetTypeID"), Long))
	End Function

	''' <summary>
	''' Loads one row by key. When none matches, it throws eaMobileNewAssetTypeNotFoundException,
	''' whose message combines the 'inex' resource with the table's display name from the Tables
	''' resources.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, ByVal mobileNewAssetTypeID As Long) As Integer Implements IeaMobileNewAssetTypeDataAdapter.Fill
		If (Not FillByMobileNewAssetTypeID(dataSet, mobileNewAssetTypeID)) Then
			Throw New eaMobileNewAssetTypeNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
				resourceManager.GetString("inex"), _
				resourceManagerTables.GetString("eaMobileNewAssetType")))
		End If
		Return 0
	End Function

	''' <summary>
	''' Loads the whole table unless GetFillParameters has been called. In that case the value of
	''' its single parameter is parsed as Long and only that row is loaded. Example: parameter Value
	''' 42 leads to Fill(dataSet, 42), which throws if ID 42 is absent.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet) As Integer Implements IeaMobileNewAssetTypeDataAdapter.Fill
		If Not (fillDataParameters Is Nothing) Then
			Fill(dataSet, _
				Long.Parse(fillDataParameters(0).Value.ToString))
		Else
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				Me.eaMobileNewAssetTypeSet = dataSet
				' Start row 0 and max rows -1 select every row with no paging.
				Me.LoadChildEamobilenewassettype(0, -1)
				' Marks the loaded rows Unchanged, so a later Update does not send them as
				' inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Returns True when at least one row with the key was loaded. The row created here is not yet
	''' in the table: it carries the key for the WHERE parameter, then receives the first reader row
	''' before LoadRow adds it.
	''' </summary>
	Overridable Function FillByMobileNewAssetTypeID(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, ByVal mobileNewAssetTypeID As Long) As Boolean Implements IeaMobileNewAssetTypeDataAdapter.FillByMobileNewAssetTypeID
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.eaMobileNewAssetTypeSet = dataSet
		Me.roweaMobileNewAssetType = eaMobileNewAssetTypeSet.eaMobileNewAssetType.NeweaMobileNewAssetTypeRow
		Me.roweaMobileNewAssetType.MobileNewAssetTypeID = mobileNewAssetTypeID
		Try
			Me.LoadByMobileNewAssetTypeID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' LoadDataEamobilenewassettype sets this back to 1 whenever a row was added. Example: one
		' matching row is loaded, the following ScanNext finds no more and sets 0, and the reset
		' to 1 makes this method return True.
		If RcdFound56 = 0 Then
			Return (False)
		End If
		Return (True)
	End Function

	''' <summary>
	''' Loads every row of the given category. Unlike the ID lookup, it returns 0 whether or not any
	''' row matched.
	''' </summary>
	Overridable Function FillByAssetCategoryID(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, ByVal assetCategoryID As Long) As Integer Implements IeaMobileNewAssetTypeDataAdapter.FillByAssetCategoryID
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.eaMobileNewAssetTypeSet = dataSet
		Me.roweaMobileNewAssetType = eaMobileNewAssetTypeSet.eaMobileNewAssetType.NeweaMobileNewAssetTypeRow
		' Puts the category on the search row, so ScanByAssetCategoryID can bind it as the
		' parameter.
		Me.roweaMobileNewAssetType.AssetCategoryID = assetCategoryID
		Try
			Me.LoadByAssetCategoryID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged variant where startRow is zero-based and maxRows limits the page. Example: startRow 20
	''' and maxRows 10 load rows 21 to 30 of the category, in MobileNewAssetTypeID order.
	''' </summary>
	Overridable Function FillPageByAssetCategoryID(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, ByVal assetCategoryID As Long, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileNewAssetTypeDataAdapter.FillPageByAssetCategoryID
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.eaMobileNewAssetTypeSet = dataSet
		Me.roweaMobileNewAssetType = eaMobileNewAssetTypeSet.eaMobileNewAssetType.NeweaMobileNewAssetTypeRow
		Me.roweaMobileNewAssetType.AssetCategoryID = assetCategoryID
		Try
			Me.LoadByAssetCategoryID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	Overridable Function GetRecordCountByAssetCategoryID(ByVal assetCategoryID As Long) As Integer Implements IeaMobileNewAssetTypeDataAdapter.GetRecordCountByAssetCategoryID
		Try
			InitializeMembers()
			Return GetInternalRecordCountByAssetCategoryID(assetCategoryID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByAssetCategoryID(ByVal assetCategoryID As Long) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' NOLOCK reads without shared locks, so the count can include rows from transactions that
		' have not committed.
		cmeaMobileNewAssetTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileNewAssetType] WITH (NOLOCK)" + _
			" WHERE [AssetCategoryID] = @AssetCategoryID ", False)
		' Parameters are added only when the command has none, so a command that already carries
		' them is not given a second set.
		If (cmeaMobileNewAssetTypeSelect1.IDbCommand.Parameters.Count = 0) Then
			cmeaMobileNewAssetTypeSelect1.IDbCommand.Parameters.Add( _
				dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
		End If
		cmeaMobileNewAssetTypeSelect1.SetParameter(0, assetCategoryID)
		eaMobileNewAssetTypeSelect1 = cmeaMobileNewAssetTypeSelect1.FetchData()

		If eaMobileNewAssetTypeSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileNewAssetTypeSelect1.GetInt32(0)
		End If

		eaMobileNewAssetTypeSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' When the caller passes a plain DataSet, the rows are loaded into a new typed set and merged
	''' in; a typed set goes straight to the typed overload. Both inner calls resolve to the typed
	''' overload because their argument is declared as eaMobileNewAssetTypeDataSet, so this method
	''' does not call itself.
	''' </summary>
	Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, _
				IeaMobileNewAssetTypeDataAdapter.Fill
		Me.eaMobileNewAssetTypeSet = TryCast(dataSet, eaMobileNewAssetTypeDataSet)
		If eaMobileNewAssetTypeSet Is Nothing Then
			eaMobileNewAssetTypeSet = New eaMobileNewAssetTypeDataSet
			Fill(eaMobileNewAssetTypeSet)
			dataSet.Merge(eaMobileNewAssetTypeSet)
			Return 0
		End If
		Return Fill(eaMobileNewAssetTypeSet)
	End Function

	''' <summary>
	''' Pages over the whole table in MobileNewAssetTypeID order. A negative maxRows loads all rows
	''' from the start and ignores startRow.
	''' </summary>
	Overridable Function FillPage(ByVal dataSet As ZenlaRix.eaMobileNewAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileNewAssetTypeDataAdapter.FillPage
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.eaMobileNewAssetTypeSet = dataSet
		Try
			Me.LoadChildEamobilenewassettype(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	Overridable Function GetRecordCount() As Integer Implements IeaMobileNewAssetTypeDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmeaMobileNewAssetTypeSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileNewAssetType] WITH (NOLOCK)" + _
			" ", False)
		eaMobileNewAssetTypeSelect2 = cmeaMobileNewAssetTypeSelect2.FetchData()

		If eaMobileNewAssetTypeSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileNewAssetTypeSelect2.GetInt32(0)
		End If

		eaMobileNewAssetTypeSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Creates the single Int64 parameter once through the SqlClient provider factory and returns
	''' the same array afterwards. A Value set on it is therefore seen by the parameterless typed
	''' Fill.
	''' </summary>
	Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing) Then
			fillDataParameters = New System.Data.Common.DbParameter() { _
				System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter}
			fillDataParameters(0).ParameterName = "MobileNewAssetTypeID"
			fillDataParameters(0).DbType = System.Data.DbType.Int64
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Saves every changed row in one transaction: Added rows are inserted, deleted rows removed
	''' and other changed rows updated. Any exception rolls back all statements already sent and is
	''' rethrown. AcceptChanges runs only after Commit, so on failure the data set keeps its pending
	''' changes.
	''' </summary>
	Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, _
		IeaMobileNewAssetTypeDataAdapter.Update
		InitializeMembers()
		Me.eaMobileNewAssetTypeSet = dataSet
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not (eaMobileNewAssetTypeSet Is Nothing) Then
			Try
				connDefault.BeginTransaction()
				' The loop variable is the field roweaMobileNewAssetType, which is how the insert,
				' update and delete helpers find the row.
				For Each roweaMobileNewAssetType In eaMobileNewAssetTypeSet.eaMobileNewAssetType
					If (Deklarit.Data.Helpers.IsRowChanged(roweaMobileNewAssetType)) Then
						' Must run before the branch below. It sets Gx_mode, captures the original
						' values for the concurrency check, and sets _Gxremove for deleted rows.
						Me.ReadRowEamobilenewassettype()

						If roweaMobileNewAssetType.RowState = DataRowState.Added Then
							Me.InsertEamobilenewassettype()
						ElseIf _Gxremove Then
							Me.Delete()
						Else
							Me.UpdateEamobilenewassettype()
						End If
					End If

				Next roweaMobileNewAssetType

				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch e As Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			' A Nothing data set throws ArgumentException with the 'nulldset' resource text.
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	Private Sub LoadRowEamobilenewassettype()
		AddRowEamobilenewassettype()
	End Sub

	''' <summary>
	''' Gx_mode comes from the row state. For existing rows the originals are the Original version,
	''' the values last read from the database. Added rows have no Original version in ADO.NET, so
	''' their current values are used.
	''' </summary>
	Private Sub ReadRowEamobilenewassettype()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.roweaMobileNewAssetType.RowState)
		If Not (Me.roweaMobileNewAssetType.RowState = DataRowState.Added) Then
			Me.m__NewAssetTypeBarcodeOriginal = Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode", DataRowVersion.Original)
			Me.m__NewAssetTypeDescriptionOriginal = Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription", DataRowVersion.Original)
			Me.m__NewCODurationOriginal = Me.roweaMobileNewAssetType.Item("NewCODuration", DataRowVersion.Original)
			Me.m__AssetCategoryIDOriginal = Me.roweaMobileNewAssetType.Item("AssetCategoryID", DataRowVersion.Original)
		Else
			Me.m__NewAssetTypeBarcodeOriginal = Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode")
			Me.m__NewAssetTypeDescriptionOriginal = Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription")
			Me.m__NewCODurationOriginal = Me.roweaMobileNewAssetType.Item("NewCODuration")
			Me.m__AssetCategoryIDOriginal = Me.roweaMobileNewAssetType.Item("AssetCategoryID")
		End If
		' ADO.NET does not allow reading a deleted row's current values, so the field is switched
		' to the row from CloneOriginalDataRow. Delete and the concurrency check then read the key
		' from that row.
		_Gxremove = Me.roweaMobileNewAssetType.RowState = DataRowState.Deleted
		If _Gxremove Then
			Me.roweaMobileNewAssetType = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.roweaMobileNewAssetType), eaMobileNewAssetTypeDataSet.eaMobileNewAssetTypeRow)
		End If
	End Sub

	''' <summary>
	''' Called only after a statement reported a foreign key error, and it throws in every case. It
	''' throws eaAssetCategoryForeignKeyNotFoundException when the AssetCategoryID has no
	''' eaAssetCategory row; otherwise it throws the general ForeignKeyNotFoundException with the
	''' 'refinterror' text.
	''' </summary>
	Private Sub CheckIntegrityErrorsEamobilenewassettype()
		Dim ckdr As IDataReader = Nothing
		Dim ckc1 As ReadWriteCommand = connDefault.GetCommand("SELECT [AssetCategoryID] FROM [eaAssetCategory] WITH (NOLOCK) WHERE [AssetCategoryID] = @AssetCategoryID ", False)
		If (ckc1.IDbCommand.Parameters.Count = 0) Then
			ckc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
		End If
		ckc1.SetParameter(0, Me.roweaMobileNewAssetType.Item("AssetCategoryID"))
		ckdr = ckc1.FetchData
		If Not ckc1.HasMoreRows Then
			ckdr.Close()

			Throw New eaAssetCategoryForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
				resourceManager.GetString("inex"), _
				resourceManagerTables.GetString("eaAssetCategory")))
		End If
		ckdr.Close()
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Reads the row for the key in the field back into that row and sets RcdFound56 to 1 when
	''' found, or 0 when not.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim gpk1 As IDataReader = Nothing
		Dim gpk1c As ReadWriteCommand = connDefault.GetCommand("SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WITH (NOLOCK) WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ", False)
		If (gpk1c.IDbCommand.Parameters.Count = 0) Then
			gpk1c.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
		End If
		gpk1c.SetParameter(0, Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID"))
		gpk1 = gpk1c.FetchData

		If gpk1c.HasMoreRows Then
			RcdFound56 = 1
			Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID") = dsDefault.Db.GetInt64(gpk1, 0)
			Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode") = dsDefault.Db.GetString(gpk1, 1)
			Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription") = dsDefault.Db.GetString(gpk1, 2)
			Me.roweaMobileNewAssetType.Item("NewCODuration") = dsDefault.Db.GetInt32(gpk1, 3)
			Me.roweaMobileNewAssetType.Item("AssetCategoryID") = dsDefault.Db.GetInt64(gpk1, 4)
			sMode56 = Gx_mode
			Gx_mode = System.Data.StatementType.Select
			Gx_mode = sMode56
		Else
			RcdFound56 = 0
		End If
		gpk1.Close()

	End Sub

	''' <summary>
	''' Skipped when Gx_mode is Insert. Otherwise it re-reads the row WITH (UPDLOCK), which SQL
	''' Server holds until the transaction ends, and compares the four non-key columns with the
	''' originals from ReadRowEamobilenewassettype.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyEamobilenewassettype()
		If Not (Gx_mode = System.Data.StatementType.Insert) Then
			Dim cc1 As IDataReader = Nothing
			Dim cc1c As ReadWriteCommand = connDefault.GetCommand("SELECT [MobileNewAssetTypeID], [NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID] FROM [eaMobileNewAssetType] WITH (UPDLOCK) WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID ", False)
			If (cc1c.IDbCommand.Parameters.Count = 0) Then
				cc1c.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
			End If
			cc1c.SetParameter(0, Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID"))
			cc1 = cc1c.FetchData
			' A lock held by another session raises eaMobileNewAssetTypeDataLockedException before
			' any comparison.
			If cc1c.Locked Then
				cc1.Close()

				Throw New eaMobileNewAssetTypeDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
					resourceManager.GetString("lock"), _
					resourceManagerTables.GetString("eaMobileNewAssetType")))
			End If
			' A missing row or any differing column raises
			' eaMobileNewAssetTypeDataChangedException. Example: the row was loaded with
			' NewCODuration 30 and another user then saved 45. The original holds 30, the database
			' returns 45, and this Update throws and rolls back.
			If (Not (cc1c.HasMoreRows)) OrElse (Not (Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__NewAssetTypeBarcodeOriginal, dsDefault.Db.GetString(cc1, 1)))) OrElse (Not (Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__NewAssetTypeDescriptionOriginal, dsDefault.Db.GetString(cc1, 2)))) OrElse (Not (Me.m__NewCODurationOriginal.Equals(dsDefault.Db.GetInt32(cc1, 3)))) OrElse (Not (Me.m__AssetCategoryIDOriginal.Equals(dsDefault.Db.GetInt64(cc1, 4)))) Then
				cc1.Close()

				Throw New eaMobileNewAssetTypeDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, _
					resourceManager.GetString("waschg"), _
					resourceManagerTables.GetString("eaMobileNewAssetType")))
			End If
			cc1.Close()
		End If
	End Sub

	''' <summary>
	''' Sends the insert and reads back the new row's identity from SCOPE_IDENTITY in the same
	''' batch.
	''' </summary>
	Private Sub InsertEamobilenewassettype()
		Me.CheckOptimisticConcurrencyEamobilenewassettype()
		Me.AfterConfirmEamobilenewassettype()
		Dim ins1 As IDataReader = Nothing
		Dim imc0 As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [NewCODuration], [AssetCategoryID]) VALUES (@NewAssetTypeBarcode, @NewAssetTypeDescription, @NewCODuration, @AssetCategoryID); SELECT SCOPE_IDENTITY()", False)
		If (imc0.IDbCommand.Parameters.Count = 0) Then
			imc0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetTypeBarcode", System.Data.DbType.String, 50))
			imc0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetTypeDescription", System.Data.DbType.String, 50))
			imc0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewCODuration", System.Data.DbType.Int32))
			imc0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
		End If
		' Both flags are examined after the statement runs: ForeignKeyError before and after
		' reading the identity, and DupKey to decide whether to throw.
		imc0.ErrorMask = imc0.ErrorMask Or ErrorMask.ForeignKey
		imc0.ErrorMask = imc0.ErrorMask Or ErrorMask.DuplicateKey
		imc0.SetParameter(0, Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode"))
		imc0.SetParameter(1, Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription"))
		imc0.SetParameter(2, Me.roweaMobileNewAssetType.Item("NewCODuration"))
		imc0.SetParameter(3, Me.roweaMobileNewAssetType.Item("AssetCategoryID"))
		ins1 = imc0.FetchData
		' The new ID is read only when neither flag is set. A duplicate key throws, so the
		' transaction in Update rolls back.
		If Not imc0.ForeignKeyError Then
			If Not imc0.DupKey Then
				' SCOPE_IDENTITY returns a numeric value, so it is read as Decimal and converted
				' to Long. Writing it back gives the in-memory row its database key.
				Me.roweaMobileNewAssetType.MobileNewAssetTypeID = Convert.ToInt64(ins1.GetDecimal(0))
			End If
		End If
		If ins1 IsNot Nothing Then ins1.Close()
		' A foreign key error ends here with an exception from
		' CheckIntegrityErrorsEamobilenewassettype, so the Updated event is not raised.
		If imc0.ForeignKeyError Then
			Me.CheckIntegrityErrorsEamobilenewassettype()
		End If
		If imc0.DupKey Then
			Throw New System.Data.ConstraintException()
		End If
		Me.OneaMobileNewAssetTypeUpdated(New eaMobileNewAssetTypeEventArgs(roweaMobileNewAssetType, System.Data.StatementType.Insert))
		Me.EndLevelEamobilenewassettype()
	End Sub

	''' <summary>
	''' Updates all four non-key columns by MobileNewAssetTypeID after the concurrency check. A
	''' foreign key error on AssetCategoryID throws through CheckIntegrityErrorsEamobilenewassettype
	''' before Updated is raised.
	''' </summary>
	Private Sub UpdateEamobilenewassettype()
		Me.CheckOptimisticConcurrencyEamobilenewassettype()
		Me.AfterConfirmEamobilenewassettype()
		Dim upc1 As ReadWriteCommand = connDefault.GetCommand("UPDATE [eaMobileNewAssetType] SET [NewAssetTypeBarcode]=@NewAssetTypeBarcode, [NewAssetTypeDescription]=@NewAssetTypeDescription, [NewCODuration]=@NewCODuration, [AssetCategoryID]=@AssetCategoryID  WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID", False)
		If (upc1.IDbCommand.Parameters.Count = 0) Then
			upc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetTypeBarcode", System.Data.DbType.String, 50))
			upc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetTypeDescription", System.Data.DbType.String, 50))
			upc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewCODuration", System.Data.DbType.Int32))
			upc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
			upc1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
		End If
		upc1.ErrorMask = upc1.ErrorMask Or ErrorMask.ForeignKey
		upc1.SetParameter(0, Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode"))
		upc1.SetParameter(1, Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription"))
		upc1.SetParameter(2, Me.roweaMobileNewAssetType.Item("NewCODuration"))
		upc1.SetParameter(3, Me.roweaMobileNewAssetType.Item("AssetCategoryID"))
		upc1.SetParameter(4, Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID"))
		upc1.ExecuteStmt()
		If upc1.ForeignKeyError Then
			Me.CheckIntegrityErrorsEamobilenewassettype()
		End If
		Me.OneaMobileNewAssetTypeUpdated(New eaMobileNewAssetTypeEventArgs(roweaMobileNewAssetType, System.Data.StatementType.Update))
		Me.EndLevelEamobilenewassettype()
	End Sub

	''' <summary>
	''' Forces Gx_mode to Delete, so the concurrency check runs and the Updating event reports
	''' Delete, then removes the database row by key.
	''' </summary>
	Private Sub Delete()
		Gx_mode = System.Data.StatementType.Delete
		Me.CheckOptimisticConcurrencyEamobilenewassettype()
		Me.AfterConfirmEamobilenewassettype()
		Dim del1 As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [eaMobileNewAssetType]  WHERE [MobileNewAssetTypeID] = @MobileNewAssetTypeID", False)
		If (del1.IDbCommand.Parameters.Count = 0) Then
			del1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
		End If
		del1.ErrorMask = del1.ErrorMask Or ErrorMask.ForeignKey
		del1.SetParameter(0, Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID"))
		del1.ExecuteStmt()
		Me.OneaMobileNewAssetTypeUpdated(New eaMobileNewAssetTypeEventArgs(roweaMobileNewAssetType, System.Data.StatementType.Delete))
		Me.roweaMobileNewAssetType.Delete()
		sMode56 = Gx_mode
		Gx_mode = System.Data.StatementType.Delete
		EndLevelEamobilenewassettype()
		Gx_mode = sMode56
	End Sub

	''' <summary>
	''' Clears IsModified after each saved row.
	''' </summary>
	Private Sub EndLevelEamobilenewassettype()
		IsModified = 0
	End Sub

#Region "eaMobileNewAssetType"
	''' <summary>
	''' Builds one of three queries for the key. TOP n is used when maxRows &gt;= 0 and startRow is
	''' 0, a ROW_NUMBER window when startRow is not 0, and an unbounded ORDER BY query when maxRows
	''' is negative. Only startRow and maxRows are concatenated into the SQL; the key is bound as a
	''' parameter.
	''' </summary>
	Private Sub ScanByMobileNewAssetTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[MobileNewAssetTypeID] = @MobileNewAssetTypeID"
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString56 & "  FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID]"
			Else
				' Example: startRow 5 and maxRows 5 keep DK_PAGENUM 6 to 10.
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString56 & ", ROW_NUMBER() OVER " & _
				  " (  ORDER BY TM1.[MobileNewAssetTypeID] ) AS DK_PAGENUM  " & _
			   " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE " & _
			   "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString56 & " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID] "
		End If
		cmeaMobileNewAssetTypeSelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmeaMobileNewAssetTypeSelect5.IDbCommand.Parameters.Count = 0) Then
			cmeaMobileNewAssetTypeSelect5.IDbCommand.Parameters.Add( _
				dsDefault.GetDbParameter("@MobileNewAssetTypeID", System.Data.DbType.Int64))
		End If
		cmeaMobileNewAssetTypeSelect5.SetParameter(0, Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID"))
		eaMobileNewAssetTypeSelect5 = cmeaMobileNewAssetTypeSelect5.FetchData()
		' Reset before loading, because ScanLoad sets it to 1 only when the command reports a
		' current row.
		RcdFound56 = 0
		ScanLoadEamobilenewassettype()
		LoadDataEamobilenewassettype(maxRows)
	End Sub

	''' <summary>
	''' Same query shapes as ScanByMobileNewAssetTypeID, filtered on AssetCategoryID instead.
	''' </summary>
	Private Sub ScanByAssetCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[AssetCategoryID] = @AssetCategoryID"
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString56 & "  FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString56 & ", ROW_NUMBER() OVER " & _
				  " (  ORDER BY TM1.[MobileNewAssetTypeID] ) AS DK_PAGENUM  " & _
			   " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE " & _
			   "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString56 & " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID] "
		End If
		cmeaMobileNewAssetTypeSelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmeaMobileNewAssetTypeSelect5.IDbCommand.Parameters.Count = 0) Then
			cmeaMobileNewAssetTypeSelect5.IDbCommand.Parameters.Add( _
				dsDefault.GetDbParameter("@AssetCategoryID", System.Data.DbType.Int64))
		End If
		cmeaMobileNewAssetTypeSelect5.SetParameter(0, Me.roweaMobileNewAssetType.Item("AssetCategoryID"))
		eaMobileNewAssetTypeSelect5 = cmeaMobileNewAssetTypeSelect5.FetchData()
		RcdFound56 = 0
		ScanLoadEamobilenewassettype()
		LoadDataEamobilenewassettype(maxRows)
	End Sub

	''' <summary>
	''' Same query shapes over the whole table. With an empty WHERE, no parameter is bound.
	''' </summary>
	Private Sub ScanStartEamobilenewassettype(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				' maxRows 0 with startRow 0 produces TOP 0, which returns no rows.
				scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString56 & "  FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString56 & ", ROW_NUMBER() OVER " & _
				  " (  ORDER BY TM1.[MobileNewAssetTypeID] ) AS DK_PAGENUM  " & _
			   " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE " & _
			   "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString56 & " FROM [eaMobileNewAssetType] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetTypeID] "
		End If

		cmeaMobileNewAssetTypeSelect5 = connDefault.GetCommand(scmdbuf, False)
		eaMobileNewAssetTypeSelect5 = cmeaMobileNewAssetTypeSelect5.FetchData()
		RcdFound56 = 0
		ScanLoadEamobilenewassettype()
		LoadDataEamobilenewassettype(maxRows)
	End Sub
	''' <summary>
	''' Advances the reader and copies its new row, if any, into the fresh detached row. RcdFound56
	''' ends at 0 once the reader is exhausted.
	''' </summary>
	Private Sub ScanNextEamobilenewassettype()
		cmeaMobileNewAssetTypeSelect5.HasMoreRows = eaMobileNewAssetTypeSelect5.Read()
		RcdFound56 = 0
		ScanLoadEamobilenewassettype()
	End Sub
	''' <summary>
	''' Copies the current reader row into the field by ordinal, following m_SelectString56. When
	''' there is no current row it leaves the row untouched and RcdFound56 unchanged.
	''' </summary>
	Private Sub ScanLoadEamobilenewassettype()
		Gx_mode = System.Data.StatementType.Select
		If cmeaMobileNewAssetTypeSelect5.HasMoreRows Then
			RcdFound56 = 1
			Me.roweaMobileNewAssetType.Item("MobileNewAssetTypeID") = dsDefault.Db.GetInt64(eaMobileNewAssetTypeSelect5, 0)
			Me.roweaMobileNewAssetType.Item("NewAssetTypeBarcode") = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect5, 1)
			Me.roweaMobileNewAssetType.Item("NewAssetTypeDescription") = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect5, 2)
			Me.roweaMobileNewAssetType.Item("NewCODuration") = dsDefault.Db.GetInt32(eaMobileNewAssetTypeSelect5, 3)
			Me.roweaMobileNewAssetType.Item("AssetCategoryID") = dsDefault.Db.GetInt64(eaMobileNewAssetTypeSelect5, 4)
		End If
	End Sub
	Private Sub ScanEndEamobilenewassettype()
		eaMobileNewAssetTypeSelect5.Close()

	End Sub
	''' <summary>
	''' Handlers of Updating run before the statement is sent and inside the open transaction.
	''' </summary>
	Private Sub AfterConfirmEamobilenewassettype()

		Me.OneaMobileNewAssetTypeUpdating(New eaMobileNewAssetTypeEventArgs(roweaMobileNewAssetType, Gx_mode))

	End Sub

	Private Sub CreateNewRowEamobilenewassettype()
		roweaMobileNewAssetType = Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.NeweaMobileNewAssetTypeRow()
	End Sub

	''' <summary>
	''' Creates the first detached row, then scans the table between BeginLoadData and EndLoadData,
	''' which suspend notifications and index maintenance while rows are added. The data set's
	''' EnforceConstraints value is put back afterwards.
	''' </summary>
	Private Sub LoadChildEamobilenewassettype(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowEamobilenewassettype()
		Dim oldEnforceConstraints As Boolean = Me.eaMobileNewAssetTypeSet.EnforceConstraints
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.BeginLoadData()
		ScanStartEamobilenewassettype(startRow, maxRows)
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.EndLoadData()
		Me.eaMobileNewAssetTypeSet.EnforceConstraints = oldEnforceConstraints
	End Sub

	''' <summary>
	''' Add-then-advance loop: each pass adds the filled row, creates a new detached one and reads
	''' the next record. It stops when the reader is exhausted or i reaches maxRows; a negative
	''' maxRows never equals i, so it reads to the end. Example: maxRows 2 with three matching rows
	''' adds two rows and leaves the third unadded.
	''' </summary>
	Private Sub LoadDataEamobilenewassettype(ByVal maxRows As Integer)
		Dim i As Integer = 0
		If (RcdFound56 <> 0) Then
			' Copies the same reader row into the same row again, after the scan method already
			' did so.
			ScanLoadEamobilenewassettype()
			While (RcdFound56 <> 0) And Not (i = maxRows)
				i = i + 1
				Me.LoadRowEamobilenewassettype()
				CreateNewRowEamobilenewassettype()
				ScanNextEamobilenewassettype()
			End While
		End If
		' The final ScanNext leaves RcdFound56 at 0 after the last row, so it is set back to 1 to
		' report that rows were loaded.
		If i > 0 Then
			RcdFound56 = 1
		End If
		' The last detached row created in the loop is never added to the table.
		ScanEndEamobilenewassettype()

		' Afterwards the field points at the last row in the table, not at the unused detached
		' row.
		If Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count > 0 Then
			Me.roweaMobileNewAssetType = Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType(Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count - 1)
		End If
	End Sub

	''' <summary>
	''' Unlike LoadChildEamobilenewassettype, this keeps the search row created by the caller, which
	''' carries the key and becomes the first loaded row.
	''' </summary>
	Private Sub LoadByMobileNewAssetTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim oldEnforceConstraints As Boolean = Me.eaMobileNewAssetTypeSet.EnforceConstraints
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.BeginLoadData()
		ScanByMobileNewAssetTypeID(startRow, maxRows)
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.EndLoadData()
		Me.eaMobileNewAssetTypeSet.EnforceConstraints = oldEnforceConstraints
		If Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count > 0 Then
			Me.roweaMobileNewAssetType = Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType(Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count - 1)
		End If
	End Sub

	Private Sub LoadByAssetCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim oldEnforceConstraints As Boolean = Me.eaMobileNewAssetTypeSet.EnforceConstraints
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.BeginLoadData()
		ScanByAssetCategoryID(startRow, maxRows)
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.EndLoadData()
		Me.eaMobileNewAssetTypeSet.EnforceConstraints = oldEnforceConstraints
		If Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count > 0 Then
			Me.roweaMobileNewAssetType = Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType(Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.Count - 1)
		End If
	End Sub

	Private Sub AddRowEamobilenewassettype()
		Me.eaMobileNewAssetTypeSet.eaMobileNewAssetType.AddeaMobileNewAssetTypeRow(Me.roweaMobileNewAssetType)
	End Sub

#End Region

#Region "Methods to raise events"

	''' <summary>
	''' eaMobileNewAssetTypeUpdatedEvent is the backing delegate field VB creates for the event, and
	''' it is Nothing while no handler is attached.
	''' </summary>
	Private Sub OneaMobileNewAssetTypeUpdated(ByVal e As eaMobileNewAssetTypeEventArgs)
		If Not (eaMobileNewAssetTypeUpdatedEvent Is Nothing) Then
			RaiseEvent eaMobileNewAssetTypeUpdated(Me, e)
		End If
	End Sub
	Private Sub OneaMobileNewAssetTypeUpdating(ByVal e As eaMobileNewAssetTypeEventArgs)
		If Not (eaMobileNewAssetTypeUpdatingEvent Is Nothing) Then
			RaiseEvent eaMobileNewAssetTypeUpdating(Me, e)
		End If
	End Sub

#End Region

	''' <summary>
	''' Disposes the data store built by InitializeMembers; the loaders, counters and Update call it
	''' in their Finally blocks.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

#Region "Initialization"
	''' <summary>
	''' Resets every per-call field so values from a previous call do not carry over. It also
	''' resolves the message resources, where 'Tables' supplies the table display names used in
	''' exception messages. The originals start as fresh Objects, which equal no column value read
	''' back.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound56 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__NewAssetTypeBarcodeOriginal = New Object
		m__NewAssetTypeDescriptionOriginal = New Object
		m__NewCODurationOriginal = New Object
		m__AssetCategoryIDOriginal = New Object
		IsModified = 0
		m_WhereString = ""
		' A transaction set through the Transaction property is kept. Otherwise the one stored in
		' the thread's named slot is used, which may be Nothing.
		If (Transaction Is Nothing) Then
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub
#End Region

#Region "Members"
	Dim resourceManager As System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' 1 when the last scan or key lookup found a row, 0 otherwise.
	''' </summary>
	Dim RcdFound56 As Short
	Dim IsModified As Short
	Dim recordCount As Integer
	Dim scmdbuf As String
	Dim m_WhereString As String
	''' <summary>
	''' True while Update handles a deleted row; set by ReadRowEamobilenewassettype.
	''' </summary>
	Dim _Gxremove As Boolean
#End Region

#Region "Exceptions"
	''' <summary>
	''' Thrown by Fill(dataSet, id) when no row has the key.
	''' </summary>
	<Serializable()> Public Class eaMobileNewAssetTypeNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when an insert or update names an AssetCategoryID missing from eaAssetCategory.
	''' </summary>
	<Serializable()> Public Class eaAssetCategoryForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown by CheckIntegrityErrorsEamobilenewassettype when a foreign key error was reported
	''' although the category row exists.
	''' </summary>
	<Serializable()> Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
	''' <summary>
	''' Thrown when the concurrency check finds the row locked by another session.
	''' </summary>
	<Serializable()> Public Class eaMobileNewAssetTypeDataLockedException
		Inherits Deklarit.DataLockedException

		Public Sub New()
			MyBase.New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when the row is gone or differs from the values originally read.
	''' </summary>
	<Serializable()> Public Class eaMobileNewAssetTypeDataChangedException
		Inherits Deklarit.DataChangedException

		Public Sub New()
			MyBase.New()
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class
#End Region
	''' <summary>
	''' Data store rebuilt by every InitializeMembers call and disposed by Cleanup; connDefault is
	''' taken from it on each call.
	''' </summary>
	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmeaMobileNewAssetTypeSelect1 As Deklarit.Data.ReadWriteCommand
	Private eaMobileNewAssetTypeSelect1 As IDataReader
	Private cmeaMobileNewAssetTypeSelect2 As Deklarit.Data.ReadWriteCommand
	Private eaMobileNewAssetTypeSelect2 As IDataReader
	''' <summary>
	''' Command and reader shared by all scan methods: ScanNext advances this reader and ScanEnd
	''' closes it.
	''' </summary>
	Private cmeaMobileNewAssetTypeSelect5 As Deklarit.Data.ReadWriteCommand
	Private eaMobileNewAssetTypeSelect5 As IDataReader

	''' <summary>
	''' Statement type for the row being processed. It is set from the row state in ReadRow, to
	''' Select while scanning, and to Delete in Delete, and it is passed to the Updating event.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	Private sMode56 As System.Data.StatementType
	''' <summary>
	''' Column values as they were when read, captured by ReadRowEamobilenewassettype and compared
	''' in the concurrency check.
	''' </summary>
	Private m__NewAssetTypeBarcodeOriginal As Object
	Private m__NewAssetTypeDescriptionOriginal As Object
	Private m__NewCODurationOriginal As Object
	Private m__AssetCategoryIDOriginal As Object
End Class
