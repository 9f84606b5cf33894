' Reads a maintenance report from SQL Server into the eaAsset table of a typed
' vwMaintenanceReportDataSet: assets joined to their condition and asset type, limited to assets
' flagged as maintained and not disposed. Callers set Filter and Order, then call Fill, FillPage
' or GetRecordCount. Each fill resets per-call state in Initialize, takes a connection from the
' DataStore built in the constructor, builds the SQL text in executePrivate and copies each reader
' row into a new table row. GetOrderString turns the Order list into ORDER BY text, and the Filter
' text is spliced into every WHERE clause. Writing back is not supported, because Update always
' throws.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Common
Imports Deklarit.Data

Public Class vwMaintenanceReportDataAdapter
	Implements System.Data.IDataAdapter, IvwMaintenanceReportDataAdapter

	''' <summary>
	''' Target of the current fill. The untyped Fill and FillPage overloads also assign it, so it
	''' always points at the typed set being loaded.
	''' </summary>
	Private vwMaintenanceReportSet As vwMaintenanceReportDataSet
	Private daCurrentTransaction As System.Data.IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As System.Collections.ArrayList
	Private fillDataParameters As DbParameter()
	''' <summary>
	''' Scratch row that is replaced for every record read. The row created in Fill and FillPage is
	''' overwritten before it is ever added to the table.
	''' </summary>
	Private roweaAsset As vwMaintenanceReportDataSet.eaAssetRow
	''' <summary>
	''' Set by GetInternalRecordCount. executePrivate reads it right after that call while working
	''' out how many rows a page can still hold.
	''' </summary>
	Private m_RecordCount As Integer
	Private m_TopRowCount As Integer
	Private m_ConditionID As Long
	Private m_AssetTypeID As Long
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String
	Private m_AssetNextMaintenance As Date
	''' <summary>
	''' Each value field below is paired with an IsNull flag. The Db getters fill the flag, and
	''' executePrivate uses it to write DBNull instead of the value.
	''' </summary>
	Private m__AssetNoIsNull As Boolean
	Private m__AssetTypeDescriptionIsNull As Boolean
	Private m__AssetSerialNoIsNull As Boolean
	Private m__AssetNextMaintenanceIsNull As Boolean
	Private m__ConditionDescriptionIsNull As Boolean
	Private m__AssetIsMaintainedIsNull As Boolean
	Private m_AssetIsMaintained As Boolean
	Private m__AssetIsDisposedIsNull As Boolean
	Private m_AssetIsDisposed As Boolean
	Private m__ConditionIDIsNull As Boolean
	Private m__AssetTypeIDIsNull As Boolean
	Private m_AssetNo As String
	Private m_AssetTypeDescription As String
	Private m_AssetSerialNo As String
	Private m_ConditionDescription As String
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmeaAssetSelect1 As Deklarit.Data.ReadWriteCommand
	Private eaAssetSelect1 As IDataReader
	Private cmeaAssetSelect2 As Deklarit.Data.ReadWriteCommand
	Private eaAssetSelect2 As IDataReader
	''' <summary>
	''' Indexed by the Attribute enum value, so the order of these entries must match the enum's
	''' declaration order. Adding an attribute means adding it to both in the same position.
	''' </summary>
	Private Shared attributeNames As String() = New String() {"TM1.[AssetNo]", "T3.[AssetTypeDescription]", "TM1.[AssetSerialNo]", "TM1.[AssetNextMaintenance]", "T2.[ConditionDescription]", "TM1.[AssetIsMaintained]", "TM1.[AssetIsDisposed]"}

	''' Constructor
	Public Sub New()
		' The DataStore is created only here, yet Cleanup disposes it after every fill or count.
		' Every later call still works through this same instance.
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Order must be a non-null list before GetOrderString runs, because GetOrderString reads
		' ListOrder.Count without a null check.
		Init_order_Eaasset()
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

	''' <summary>
	''' When left as Nothing, Initialize fills it from the thread's named data slot. After that the
	''' adapter keeps using that transaction on later calls.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			Me.daCurrentTransaction = Value
		End Set
	End Property

	''' Order Property
	''' This field is used to modify the ORDER BY attribute of the SQL command.
	Public Property Order() As System.Collections.ArrayList
		Get
			Return Me.orderArray
		End Get
		Set(ByVal Value As System.Collections.ArrayList)
			Me.orderArray = Value
		End Set
	End Property

	''' GetOrderString
	''' <param name="ListOrder">
	''' ListOrder is an ArrayList containing the list of the attributes used as
	''' order keys.
	''' </param>
	''' <param name="AscendingOrder">
	''' AscendingOrder determines whether the generated string will be ASCENDING or
	''' DESCENDING.
	''' </param>
	Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim strOrder As String = ""
		Dim strSep As String = ""
		If (ListOrder.Count > 0) Then
			strSep = " ORDER BY "
		End If
		Dim attributeItem As vwMaintenanceReportDataAdapter.OrderAttribute
		For Each attributeItem In ListOrder
			If (attributeItem.OrderAttributeAscending = AscendingOrder) Then
				' An entry whose direction matches AscendingOrder gets no suffix. This is why
				' passing False flips every key.
				strOrder = (strOrder + (strSep + (" " + attributeItem.OrderAttributeString)))
			Else
				strOrder = (strOrder + (strSep + (" " + (attributeItem.OrderAttributeString + " DESC"))))
			End If
			' Only the first key is prefixed with " ORDER BY ". Every later key is joined with a
			' comma.
			strSep = ", "
		Next
		Return strOrder
	End Function

	''' <summary>
	''' Fixed at Passthrough. The setter discards any value it is given.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' Returns a fresh empty collection on every read, so mappings added through this
			' property are never kept.
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property

	''' Implementation of IDataAdapter.FillSchema
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' Copies the tables the DataSet already has and changes no schema. For a DataSet with no
		' tables, Count - 1 is -1, which gives a zero-length array.
		Dim dataTables As System.Data.DataTable() = New System.Data.DataTable((dataSet.Tables.Count - 1)) {}
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

	''' Implementation of IDataAdapter.Update
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New System.InvalidOperationException
	End Function

	''' Return the database parameters
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' Built once and cached. The array is always empty, because every query is assembled as
		' literal SQL text.
		If (Me.fillDataParameters Is Nothing) Then
			DbProviderFactories.GetFactory("System.Data.SqlClient")
			Me.fillDataParameters = New DbParameter() {}
		End If
		Return Me.fillDataParameters
	End Function

	''' Implementation of IDataAdapter.Fill, for IDataAdapter support.
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
		' TryCast yields Nothing for any DataSet that is not the typed report set. That case falls
		' through to the merge branch.
		vwMaintenanceReportSet = TryCast(dataSet, vwMaintenanceReportDataSet)
		If (Not (vwMaintenanceReportSet) Is Nothing) Then
			' If the typed DataSet is available, fill it.
			Return Fill(vwMaintenanceReportSet)
		Else
			' Otherwise fill a new typed DataSet, then merge it into the given one
			vwMaintenanceReportSet = New vwMaintenanceReportDataSet
			Fill(vwMaintenanceReportSet)
			' The rows reach the caller's DataSet only through Merge. Both branches return 0
			' rather than the number of rows loaded.
			dataSet.Merge(vwMaintenanceReportSet)
			Return 0
		End If
	End Function

	Private Function IDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
		' Explicit interface implementations forward to the public untyped Fill, so both
		' interfaces share the typed-or-merge logic.
		Return Me.Fill(dataSet)
	End Function

	Private Function IvwMaintenanceReportDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IvwMaintenanceReportDataAdapter.Fill
		Return Me.Fill(dataSet)
	End Function

	''' Fill with paging support.
	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMaintenanceReportDataAdapter.FillPage
		' Mirrors the untyped Fill, passing the paging window through to the typed FillPage.
		vwMaintenanceReportSet = TryCast(dataSet, vwMaintenanceReportDataSet)
		If (Not (vwMaintenanceReportSet) Is Nothing) Then
			' If the typed DataSet is available, fill it.
			Return FillPage(vwMaintenanceReportSet, startRow, maxRows)
		Else
			' Otherwise fill a new typed DataSet, then merge it into the given one
			vwMaintenanceReportSet = New vwMaintenanceReportDataSet
			FillPage(vwMaintenanceReportSet, startRow, maxRows)
			dataSet.Merge(vwMaintenanceReportSet)
			Return 0
		End If
	End Function

	''' Fill the DataSet from the database
	Public Overridable Function Fill(ByVal dataSet As vwMaintenanceReportDataSet) As Integer Implements IvwMaintenanceReportDataAdapter.Fill
		' Initialize must run first. It clears the per-row buffers and may pick up the thread's
		' ambient transaction before the connection is requested.
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		vwMaintenanceReportSet = dataSet
		roweaAsset = Me.vwMaintenanceReportSet.eaAsset.NeweaAssetRow
		' Recomputed on every call, so changes made to Order after construction take effect.
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
		Try
			' A maxRows of -1 selects the unpaged query without TOP. It also keeps the read loop's
			' rowsRead <> maxRows test from ever stopping early.
			executePrivate(0, -1)
		Finally
			' Runs even when the query throws, so the DataStore is disposed on both success and
			' failure.
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' Fill the DataSet from the database
	Public Overridable Function FillPage(ByVal dataSet As vwMaintenanceReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMaintenanceReportDataAdapter.FillPage
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		vwMaintenanceReportSet = dataSet
		roweaAsset = Me.vwMaintenanceReportSet.eaAsset.NeweaAssetRow
		orderString = GetOrderString(Me.Order, True)
		reverseOrderString = GetOrderString(Me.Order, False)
		Try
			' A maxRows of 0 or more triggers the paged SQL. A startRow of 0 uses a plain TOP, and
			' any other startRow uses the NOT IN subquery form.
			executePrivate(startRow, maxRows)
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' Fill the RecordCount
	Public Overridable Function GetRecordCount() As Integer Implements IvwMaintenanceReportDataAdapter.GetRecordCount
		' Does not call Initialize, so the count uses whatever Transaction is already set. It does
		' not look at the thread slot.
		Try
			Return (Me.GetInternalRecordCount)
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Dim strWhere As String
		' Uses the same filter splice and fixed maintained/not-disposed test as executePrivate, so
		' the count matches the rows a full Fill would load.
		strWhere = " WHERE " + (Me.filterString + "  (TM1.[AssetIsMaintained] = 1) AND (TM1.[AssetIsDisposed] = 0)")
		Me.scmdbuf = "SELECT COUNT(*) FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" + (strWhere + "  ")
		Me.cmeaAssetSelect1 = connDefault.GetCommand(Me.scmdbuf, False)
		Me.cmeaAssetSelect1.ErrorMask = (Me.cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound)
		Me.eaAssetSelect1 = Me.cmeaAssetSelect1.FetchData
		' A NULL count is treated as zero rows.
		If Me.eaAssetSelect1.IsDBNull(0) Then
			Me.m_RecordCount = 0
		Else
			Me.m_RecordCount = Me.eaAssetSelect1.GetInt32(0)
		End If
		Me.eaAssetSelect1.Close()
		Return Me.m_RecordCount
	End Function

	''' Fill the DataSet from the database
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Always starts with " WHERE ", so the trimmed comparison below never matches and
		' sWhereSep always becomes " AND ".
		Me.m_WhereString = " WHERE " + (Me.filterString + "  (TM1.[AssetIsMaintained] = 1) AND (TM1.[AssetIsDisposed] = 0)")
		Dim rowsRead As Integer
		If (maxRows >= 0) Then
			If (orderString = "") Then
				' Paging needs a stable order for TOP and NOT IN to pick consistent rows, so
				' AssetID is the fallback sort key when no Order is given.
				orderString = " ORDER BY TM1.[AssetID]"
			End If
			If (startRow = 0) Then
				' Get all rows from the first row
				Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[AssetID], TM1.[AssetNo], T3.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNextMaintenance], T2.[ConditionDescription], TM1.[AssetIsMaintained], TM1.[AssetIsDisposed], TM1.[ConditionID], TM1.[AssetTypeID] FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" + Me.m_WhereString & orderString & ""
			Else
				' Get rows starting from a specific offset
				' This query is obtained using a trick, by comparing primary key values
				' Check for empty m_WhereString
				If (Me.m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c})) Then
					Me.sWhereSep = " WHERE "
				Else
					Me.sWhereSep = " AND "
				End If
				' IIf evaluates its condition first, which runs GetInternalRecordCount and sets
				' m_RecordCount before the nested IIf reads it. For example, with 25 matching
				' rows, startRow 20 and maxRows 10: 25 is less than 30, and 25 is at least 20, so
				' the result is 5. With 15 rows, the result is 0.
				Me.m_TopRowCount = IIf((Me.GetInternalRecordCount >= (startRow + maxRows)), maxRows, IIf((Me.m_RecordCount >= startRow), (Me.m_RecordCount - startRow), 0))
				If (Me.m_TopRowCount = 0) Then
					' The page starts past the last matching row, so the method returns without
					' running a query and the table gets no rows.
					Exit Sub
				End If
				' Takes the first startRow AssetIDs in the current order, excludes them, and then
				' keeps the next maxRows IDs. For example, startRow 20 and maxRows 10 yields rows
				' 21 to 30. This relies on AssetID being unique and on orderString giving the same
				' order in all three selects.
				Me.scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T3.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNextMaintenance], T2.[ConditionDescription], TM1.[AssetIsMaintained], TM1.[AssetIsDisposed], TM1.[ConditionID], TM1.[AssetTypeID] FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID]) WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[AssetID]  FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" + Me.m_WhereString & Me.sWhereSep & "TM1.[AssetID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[AssetID]  FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" & Me.m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
			End If
		Else
			' Unpaged form. orderString may be empty here, in which case SQL Server returns rows
			' in no guaranteed order.
			Me.scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T3.[AssetTypeDescription], TM1.[AssetSerialNo], TM1.[AssetNextMaintenance], T2.[ConditionDescription], TM1.[AssetIsMaintained], TM1.[AssetIsDisposed], TM1.[ConditionID], TM1.[AssetTypeID] FROM (([eaAsset] TM1 INNER JOIN [eaCondition] T2 ON T2.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = TM1.[AssetTypeID])" + Me.m_WhereString & orderString & " "
		End If
		Me.cmeaAssetSelect2 = connDefault.GetCommand(Me.scmdbuf, False)
		Me.cmeaAssetSelect2.ErrorMask = (Me.cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound)
		Me.eaAssetSelect2 = Me.cmeaAssetSelect2.FetchData
		rowsRead = 0
		' Stops after maxRows rows, or when the reader runs out. Read at the end of each pass
		' updates HasMoreRows for the next test.
		While (Me.cmeaAssetSelect2.HasMoreRows AndAlso (rowsRead <> maxRows))
			' Column 0, AssetID, is selected only for the paging subqueries and is never read
			' here. The remaining ordinals follow the SELECT list order.
			Me.m_AssetNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 1, Me.m__AssetNoIsNull)
			Me.m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, Me.m__AssetTypeDescriptionIsNull)
			Me.m_AssetSerialNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 3, Me.m__AssetSerialNoIsNull)
			Me.m_AssetNextMaintenance = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 4, Me.m__AssetNextMaintenanceIsNull)
			Me.m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, Me.m__ConditionDescriptionIsNull)
			Me.m_AssetIsMaintained = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 6, Me.m__AssetIsMaintainedIsNull)
			Me.m_AssetIsDisposed = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 7, Me.m__AssetIsDisposedIsNull)
			Me.m_ConditionID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 8, Me.m__ConditionIDIsNull)
			Me.m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 9, Me.m__AssetTypeIDIsNull)
			Me.m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, Me.m__ConditionDescriptionIsNull)
			Me.m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, Me.m__AssetTypeDescriptionIsNull)
			' A fresh row for each record, because a DataRow can belong to the table only once.
			Me.roweaAsset = Me.vwMaintenanceReportSet.eaAsset.NeweaAssetRow
			' IIf returns Object, so each column receives either DBNull or the boxed value. Only
			' these seven columns are copied, even though ConditionID and AssetTypeID are read.
			Me.roweaAsset.Item("AssetNo") = IIf(Me.m__AssetNoIsNull, Convert.DBNull, Me.m_AssetNo)
			Me.roweaAsset.Item("AssetTypeDescription") = IIf(Me.m__AssetTypeDescriptionIsNull, Convert.DBNull, Me.m_AssetTypeDescription)
			Me.roweaAsset.Item("AssetSerialNo") = IIf(Me.m__AssetSerialNoIsNull, Convert.DBNull, Me.m_AssetSerialNo)
			Me.roweaAsset.Item("AssetNextMaintenance") = IIf(Me.m__AssetNextMaintenanceIsNull, Convert.DBNull, Me.m_AssetNextMaintenance)
			Me.roweaAsset.Item("ConditionDescription") = IIf(Me.m__ConditionDescriptionIsNull, Convert.DBNull, Me.m_ConditionDescription)
			Me.roweaAsset.Item("AssetIsMaintained") = IIf(Me.m__AssetIsMaintainedIsNull, Convert.DBNull, Me.m_AssetIsMaintained)
			Me.roweaAsset.Item("AssetIsDisposed") = IIf(Me.m__AssetIsDisposedIsNull, Convert.DBNull, Me.m_AssetIsDisposed)
			Me.AddRowEaasset()
			rowsRead = (rowsRead + 1)
			Me.cmeaAssetSelect2.HasMoreRows = Me.eaAssetSelect2.Read
		End While
		Me.eaAssetSelect2.Close()
		' Disposes the DataStore inside the method. The caller's Finally then calls Cleanup a
		' second time.
		Me.Cleanup()
	End Sub

	Protected Sub Cleanup()
		Me.dsDefault.Dispose()
	End Sub

	Private Sub AddRowEaasset()
		Me.vwMaintenanceReportSet.eaAsset.AddeaAssetRow(Me.roweaAsset)
		' Marks the newly added row as Unchanged, so the filled table has no pending inserts.
		Me.roweaAsset.AcceptChanges()
	End Sub

	Public Property Filter() As String Implements IvwMaintenanceReportDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			' The getter returns the raw condition. Only the QueryHelper result is concatenated
			' into the SQL, directly in front of the fixed maintained/disposed test.
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Eaasset()
		Me.Order = New System.Collections.ArrayList
	End Sub

	''' GetAttributeName function
	''' This function returns the real name of the specified attribute.
	Public Shared Function GetAttributeName(ByVal attribute As vwMaintenanceReportDataAdapter.Attribute) As String
		' Converts the enum to its integer position in attributeNames. For example, AssetSerialNo
		' (2) gives "TM1.[AssetSerialNo]".
		Return attributeNames(attribute)
	End Function

	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		' Both resource managers are recreated on every fill.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

		' Resets the buffers and the IsNull flags, so no value from a previous fill carries into
		' the next one.
		Me.scmdbuf = ""
		Me.m_WhereString = ""
		Me.m_RecordCount = 0
		Me.sWhereSep = ""
		Me.m_TopRowCount = 0
		Me.m__AssetNoIsNull = False
		Me.m_AssetNo = ""
		Me.m__AssetTypeDescriptionIsNull = False
		Me.m_AssetTypeDescription = ""
		Me.m__AssetSerialNoIsNull = False
		Me.m_AssetSerialNo = ""
		Me.m__AssetNextMaintenanceIsNull = False
		Me.m_AssetNextMaintenance = Date.MinValue
		Me.m__ConditionDescriptionIsNull = False
		Me.m_ConditionDescription = ""
		Me.m__AssetIsMaintainedIsNull = False
		Me.m_AssetIsMaintained = False
		Me.m__AssetIsDisposedIsNull = False
		Me.m_AssetIsDisposed = False
		Me.m__ConditionIDIsNull = False
		Me.m_ConditionID = CType(0, Long)
		Me.m__AssetTypeIDIsNull = False
		Me.m_AssetTypeID = CType(0, Long)

		If (Me.Transaction Is Nothing) Then
			' Picks up the ambient transaction stored in the thread's named slot. The slot name is
			' the same one passed to the DataStore in the constructor.
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub

	''' This enumeration holds the differents possible attributes of the object
	Public Enum Attribute
		AssetNo
		AssetTypeDescription
		AssetSerialNo
		AssetNextMaintenance
		ConditionDescription
		AssetIsMaintained
		AssetIsDisposed
	End Enum

	''' This class takes an Attribute value and a boolean.
	''' If the boolean is set to true, the string value of the Attribute will be an ascending 
	''' order key, else, it will be a descending order key.
	Public Class OrderAttribute
		Public OrderAttributeName As vwMaintenanceReportDataAdapter.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As vwMaintenanceReportDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		''' <summary>
		''' Shorthand for an ascending key.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As vwMaintenanceReportDataAdapter.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class
End Class
