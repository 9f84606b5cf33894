' Loads rows from the eaMobileNewLocations table joined to eaSite into a typed
' vwLocationMobileDataSet, either all of them or one page, and can count the joined rows. Fill and
' FillPage each call Initialize, open a connection through the DataStore, rebuild the ORDER BY
' text from Order, and hand off to executePrivate. executePrivate builds the SQL, copies each
' record into instance fields and adds it as an accepted row. Cleanup then disposes the DataStore.
' Filter and Order must be set before a fill, because their SQL text is spliced into the query.
' Writing back is not supported.
Option Explicit On 

Imports Deklarit.Data.ParseTreeNodes
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Collections
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports System.Configuration
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.Common
''' <summary>
''' The fields hold per-call state: command text, the open reader, the current row, and column
''' values with their null flags. One instance therefore cannot serve two fills at the same time.
''' </summary>
Public Class vwLocationMobileDataAdapter
	Implements System.Data.IDataAdapter, IvwLocationMobileDataAdapter
	
	Private vwLocationMobileSet As vwLocationMobileDataSet
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' filterCondition keeps the text given to Filter. filterString is placed right after the FROM
	''' clause by executePrivate.
	''' </summary>
	Private filterCondition, filterString, filterStringCond As String
	Private orderString, reverseOrderString As String
	Private orderArray As ArrayList
	
	' System.Data.IDataAdapter methods 
	Private fillDataParameters() As DbParameter
	
	
	''' <summary>
	''' One sort key for Order. OrderAttributeString is looked up in attributeNames by the enum's
	''' ordinal, so Attribute and attributeNames must list the columns in the same order.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As [Boolean]
		Public OrderAttributeString As [String]
		
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As [Boolean])
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
		
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
	End Class
	
	''' <summary>
	''' Builds the ORDER BY tail from Order. For example, given (SiteName, ascending) and
	''' (MobileNewLocationID, descending) with AscendingOrder True, it returns " ORDER BY
	''' T2.[SiteName],  TM1.[MobileNewLocationID] DESC". With False, each direction flips. An empty
	''' list gives "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As [Boolean]) As [String]
		Dim OrderString As [String] = ""
		Dim SeparatorString As [String] = ""
		If ListOrder.Count > 0 Then
			SeparatorString = " ORDER BY "
		End If
		
		' Every element must be an OrderAttribute, or the conversion in the loop throws.
		For Each eltOrderAttribute As OrderAttribute In ListOrder
			' A key is written without DESC only when its own direction matches the requested one.
			' This lets the same list also produce the reverse ordering.
			If eltOrderAttribute.OrderAttributeAscending = AscendingOrder Then
				OrderString &= SeparatorString & " " & eltOrderAttribute.OrderAttributeString
			Else
				OrderString &= SeparatorString & " " & eltOrderAttribute.OrderAttributeString & " DESC"
			End If
			SeparatorString = ", "
		Next eltOrderAttribute
		
		Return OrderString
	End Function
	
	''' <summary>
	''' This property always reports Passthrough, and its setter discards any assigned value.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return MissingMappingAction.Passthrough
		End Get
		Set
		End Set
	End Property
	
	''' <summary>
	''' This property always reports Ignore, and its setter discards any assigned value.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return MissingSchemaAction.Ignore
		End Get
		Set
		End Set
	End Property
	
	''' <summary>
	''' A new, empty collection is returned on each call, so mappings added to it are lost.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property
	
	''' <summary>
	''' Returns the dataset's existing tables without changing their schema. With no tables, the
	''' upper bound is -1, which yields an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim FillSchemaError As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(FillSchemaError, 0)
		Return FillSchemaError
	End Function
	
	
	
	''' <summary>
	''' The adapter is read-only, so any attempt to update fails.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException
	End Function
	
	' System.Data.IDataAdapter method GetFillParameters defined in DataAdapter
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' Created lazily as an empty array, because the queries take no parameters. Filtering
		' arrives only as SQL text.
		If fillDataParameters Is Nothing Then
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			fillDataParameters = New DbParameter() {}
		End If
		Return fillDataParameters
	End Function
	
	' System.Data.IDataAdapter method Fill defined in DataAdapter
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwLocationMobileDataAdapter.Fill
		' When given an untyped DataSet, it fills a new typed set, merges that into the caller's
		' set and returns 0.
		vwLocationMobileSet = TryCast(dataSet, vwLocationMobileDataSet)
		If Not vwLocationMobileSet Is Nothing Then
			Return Me.Fill(vwLocationMobileSet)
		Else
			vwLocationMobileSet = New vwLocationMobileDataSet
			Me.Fill(vwLocationMobileSet)
			dataSet.Merge(vwLocationMobileSet)
			Return 0
		End If
	End Function
	
	Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLocationMobileDataAdapter.FillPage
		vwLocationMobileSet = TryCast(dataSet, vwLocationMobileDataSet)
		If Not vwLocationMobileSet Is Nothing Then
			Return Me.FillPage(vwLocationMobileSet, startRow, maxRows)
		Else
			vwLocationMobileSet = New vwLocationMobileDataSet
			Me.FillPage(vwLocationMobileSet, startRow, maxRows)
			dataSet.Merge(vwLocationMobileSet)
			Return 0
		End If
	End Function
	
	' Fill method defined in strongly typed TableAdapter
	Public Overridable Function Fill(ByVal dataSet As vwLocationMobileDataSet) As Integer Implements IvwLocationMobileDataAdapter.Fill
		' Initialize must run first. It resets the per-call fields and picks up the thread's
		' transaction, which GetReadWriteConnection then uses.
		Me.Initialize()
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		vwLocationMobileSet = dataSet
		
		'row eltData
		roweaMobileNewLocations = vwLocationMobileSet.eaMobileNewLocations.NeweaMobileNewLocationsRow
		' The order strings are recomputed here, so changes made to Order after construction take
		' effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		
		Try
			' A startRow of 0 with maxRows -1 selects the unpaged query. rowsRead never equals -1,
			' so every row is read.
			executePrivate(0, -1)
		Finally
			' Runs even if the query throws, so the DataStore is disposed either way.
			Me.Cleanup()
		End Try
		
		' Always returns 0, not the number of rows loaded.
		Return 0
	End Function
	
	' FillPage method defined in strongly typed TableAdapter
	Public Overridable Function FillPage(ByVal dataSet As vwLocationMobileDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLocationMobileDataAdapter.FillPage
		Me.Initialize()
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		vwLocationMobileSet = dataSet
		
		'row eltData
		roweaMobileNewLocations = vwLocationMobileSet.eaMobileNewLocations.NeweaMobileNewLocationsRow
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		
		Try
			' For example, startRow 20 with maxRows 10 asks for rows 21 to 30 in Order's sequence.
			executePrivate(startRow, maxRows)
		Finally
			Me.Cleanup()
		End Try
		
		Return 0
	End Function
	
	Public Overridable Overloads Function GetRecordCount() As Integer Implements IvwLocationMobileDataAdapter.GetRecordCount
		Try
			Return GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try
	End Function
	
	''' <summary>
	''' sSelCnt is empty, so the count covers every joined row whatever Filter holds. A NULL result
	''' is treated as 0.
	''' </summary>
	Private Overloads Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		
		Dim sSelCnt As String = ""
		
		scmdbuf = "SELECT COUNT(*) FROM ([eaMobileNewLocations] T1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = T1.[SiteID])" & sSelCnt & "  "
		
		cmeaMobileNewLocationsSelect1 = connDefault.GetCommand(scmdbuf, False)
		cmeaMobileNewLocationsSelect1.ErrorMask = cmeaMobileNewLocationsSelect1.ErrorMask Or ErrorMask.IncorrectResultSetShape
		
		eaMobileNewLocationsSelect1 = cmeaMobileNewLocationsSelect1.FetchData()
		
		If eaMobileNewLocationsSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = eaMobileNewLocationsSelect1.GetInt32(0)
		End If
		eaMobileNewLocationsSelect1.Close()
		Return m_RecordCount
	End Function
	
	Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim rowsRead As Integer
		m_WhereString = Me.filterString & "  "
		
		' Three cases: a first page uses TOP, a later page uses the nested query, and a negative
		' maxRows reads everything.
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = String.Concat("SELECT ", "TOP " & maxRows.ToString & "  ") & "" & "TM1.[MobileNewLocationCode], " & "T2.[SiteName], " & "TM1.[MobileNewLocationID], " & _
					"TM1.[SiteID] " & "FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
					")" & m_WhereString & "" & orderString & "" & ""
			Else
				' An empty filter means the paging condition must start its own WHERE clause.
				' Otherwise the condition is joined to the filter with AND.
				If m_WhereString.TrimEnd(New [Char]() {" "c}) = "".TrimEnd(New [Char]() {" "c}) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				Dim RowCount As Integer = Me.GetInternalRecordCount
				' Clamps the page to the row count. With 25 rows, startRow 20 and maxRows 10: 25 <
				' 30 but 25 >= 20, so the result is 5. With startRow 30, it is 0.
				m_TopRowCount = IIf(RowCount >= (startRow + maxRows), maxRows, IIf(RowCount >= startRow, RowCount - startRow, 0))
				' When the page starts past the end, no query runs and the dataset is left
				' unchanged.
				If m_TopRowCount = 0 Then
					Exit Sub
				End If
				' The innermost NOT IN drops the first startRow IDs. The middle TOP maxRows takes
				' the next IDs in the same order. The outer query reloads the full columns for
				' those IDs and sorts them again. This relies on MobileNewLocationID identifying
				' one row and on every level using the same filter and order.
				scmdbuf = String.Concat(New [String]() {"" & "SELECT " & "TM1.[MobileNewLocationCode], " & "T2.[SiteName], " & "TM1.[MobileNewLocationID], " & _
					"TM1.[SiteID] " & "FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
					") " & "WHERE " & "TM1.[MobileNewLocationID] IN ( " & "SELECT TOP " & maxRows.ToString & " TM1.[MobileNewLocationID]  " & _
					"FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
					")" & m_WhereString, sWhereSep, "TM1.[MobileNewLocationID] NOT IN ( " & "SELECT TOP ", startRow.ToString, _
					" TM1.[MobileNewLocationID]  " & "FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
					")", m_WhereString, orderString, ")", orderString, ")", orderString})
			End If
		Else
			' With no paging, the whole filtered, ordered join is selected.
			scmdbuf = String.Concat(New [String]() {"" & "SELECT " & "TM1.[MobileNewLocationCode], " & "T2.[SiteName], " & "TM1.[MobileNewLocationID], " & _
				"TM1.[SiteID] " & "FROM ([eaMobileNewLocations] TM1 " & "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & ")" & _
				m_WhereString}) & "" & orderString & " " & ""
		End If
		
		cmeaMobileNewLocationsSelect2 = connDefault.GetCommand(scmdbuf, False)
		cmeaMobileNewLocationsSelect2.ErrorMask = cmeaMobileNewLocationsSelect2.ErrorMask Or ErrorMask.IncorrectResultSetShape
		
		eaMobileNewLocationsSelect2 = cmeaMobileNewLocationsSelect2.FetchData()
		
		' Stops when the command reports no more rows, or when a page's maxRows rows have been
		' added.
		While cmeaMobileNewLocationsSelect2.HasMoreRows AndAlso rowsRead <> maxRows
			'col eltData
			m_MobileNewLocationCode = dsDefault.Db.GetString(eaMobileNewLocationsSelect2, 0, m__MobileNewLocationCodeIsNull)
			
			'col eltData
			m_SiteName = dsDefault.Db.GetString(eaMobileNewLocationsSelect2, 1, m__SiteNameIsNull)
			
			'col eltData
			m_MobileNewLocationID = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect2, 2, m__MobileNewLocationIDIsNull)
			
			'col eltData
			m_SiteID = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect2, 3, m__SiteIDIsNull)
			
			'row eltData
			m_SiteName = dsDefault.Db.GetString(eaMobileNewLocationsSelect2, 1, m__SiteNameIsNull)
			' A fresh typed row is created for every record, so each added row is a distinct
			' object.
			roweaMobileNewLocations = vwLocationMobileSet.eaMobileNewLocations.NeweaMobileNewLocationsRow
			
			'col eltData
			roweaMobileNewLocations.Item("MobileNewLocationCode") = IIf(m__MobileNewLocationCodeIsNull, Convert.DBNull, m_MobileNewLocationCode)
			
			'col eltData
			roweaMobileNewLocations.Item("SiteName") = IIf(m__SiteNameIsNull, Convert.DBNull, m_SiteName)
			
			'col eltData
			roweaMobileNewLocations.Item("MobileNewLocationID") = IIf(m__MobileNewLocationIDIsNull, Convert.DBNull, m_MobileNewLocationID)
			' rowsRead is counted after the add, which keeps the maxRows check exact.
			Me.AddRoweaMobileNewLocations()
			rowsRead += 1
			cmeaMobileNewLocationsSelect2.HasMoreRows = eaMobileNewLocationsSelect2.Read
		End While
		
		eaMobileNewLocationsSelect2.Close()
		' The DataStore is released once the reader is closed.
		Me.Cleanup()
	End Sub
	
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
	''' <summary>
	''' AcceptChanges leaves each loaded row Unchanged, so the dataset treats it as original data
	''' rather than as a pending insert.
	''' </summary>
	Private Sub AddRoweaMobileNewLocations()
		vwLocationMobileSet.eaMobileNewLocations.AddeaMobileNewLocationsRow(roweaMobileNewLocations)
		roweaMobileNewLocations.AcceptChanges()
	End Sub
	
	''' <summary>
	''' Setting Filter derives both SQL fragments at once. The derived filterString must be empty or
	''' a complete WHERE clause, because it is placed directly after FROM.
	''' </summary>
	Public Property Filter() As [String] Implements IvwLocationMobileDataAdapter.Filter
		Get
			Return Me.filterCondition
		End Get
		Set
			filterCondition = Value
			filterString = QueryHelper.GetFilterString(filterCondition)
			filterStringCond = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	
	Private Sub Init_order_Eamobilenewlocations()
		Me.Order = New ArrayList()
	End Sub
	
	''' <summary>
	''' Each ordinal indexes attributeNames, so new members need a matching entry at the same
	''' position.
	''' </summary>
	Public Enum Attribute
		MobileNewLocationCode
		SiteName
		MobileNewLocationID
	End Enum
	
	Private Shared attributeNames As [String]() = New [String]() {"TM1.[MobileNewLocationCode]", "T2.[SiteName]", "TM1.[MobileNewLocationID]"}
	
	''' <summary>
	''' A value outside the enum's range fails on the array index.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As [String]
		Return attributeNames([attribute])
	End Function
	
	''' <summary>
	''' Created once per instance with the configured connection string and the transaction slot
	''' name.
	''' </summary>
	Private dsDefault As DataStore = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	
	Dim cmeaMobileNewLocationsSelect1 As ReadWriteCommand
	Dim eaMobileNewLocationsSelect1 As IDataReader
	'table eltData
	Dim roweaMobileNewLocations As vwLocationMobileDataSet.eaMobileNewLocationsRow
	Dim m_RecordCount As Integer
	Dim m_TopRowCount As Integer
	Dim m_MobileNewLocationID As Int64
	Dim m_SiteID As Int64
	Dim cmeaMobileNewLocationsSelect2 As ReadWriteCommand
	Dim eaMobileNewLocationsSelect2 As IDataReader
	Dim scmdbuf As String
	Dim m_WhereString As String
	Dim sWhereSep As String
	Dim m__MobileNewLocationCodeIsNull As Boolean
	Dim m_MobileNewLocationCode As String
	Dim m__SiteNameIsNull As Boolean
	Dim m_SiteName As String
	Dim m__MobileNewLocationIDIsNull As Boolean
	Dim m__SiteIDIsNull As Boolean
	
	' System.Data.IDataAdapter constructor
	Public Sub New()
		' Order starts empty, so both order strings are "" and queries are unsorted until keys are
		' added.
		Init_order_Eamobilenewlocations()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
	
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0
		
		'col eltData
		m__MobileNewLocationCodeIsNull = False
		m_MobileNewLocationCode = ""
		
		'col eltData
		m__SiteNameIsNull = False
		m_SiteName = ""
		
		'col eltData
		m__MobileNewLocationIDIsNull = False
		m_MobileNewLocationID = 0
		
		'col eltData
		m__SiteIDIsNull = False
		m_SiteID = 0
		
		' When no transaction was assigned, the one stored in the thread's named data slot is used
		' instead, which may be Nothing.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(Thread.GetData( _
				Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
		
	End Sub
	
	''' <summary>
	''' Passed to GetReadWriteConnection, so fills and counts run inside this transaction when it is
	''' set.
	''' </summary>
	Public Property Transaction() As IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set
			daCurrentTransaction = Value
		End Set
	End Property
	
	''' <summary>
	''' Holds OrderAttribute elements. Both order strings are rebuilt from it at every fill.
	''' </summary>
	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set
			orderArray = Value
		End Set
	End Property
	
	
End Class
