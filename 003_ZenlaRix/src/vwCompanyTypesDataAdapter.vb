' Reads rows of the xCompanyTypes table into a vwCompanyTypesDataSet. Rows must match a
' company-type name fragment through LIKE and an exact show flag, and are read either all at once
' or one page at a time. The public Fill and FillPage overloads store the two arguments in
' fillDataParameters and in AV8strComp/AV9blnShow, and build ORDER BY text from Order. They then
' hand control to executePrivate, which builds the SQL, binds the padded name and the flag, and
' adds each fetched row to the dataset. GetRecordCount runs a COUNT(*) with the same two
' conditions, and paging reuses it to size the last page; Update throws, so nothing is written
' back.
Option Strict Off
Option Explicit On

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports System.Math

''' <summary>
''' Implements IDataAdapter only as far as filling goes; the mapping and schema members return fixed
''' values and ignore their setters.
''' </summary>
Public Class vwCompanyTypesDataAdapter
	Implements System.Data.IDataAdapter
	Implements IvwCompanyTypesDataAdapter

	''' <summary>
	''' Target dataset of the current fill; executePrivate and AddRowXcompanytypes add rows to its
	''' xCompanyTypes table.
	''' </summary>
	Private vwCompanyTypesSet As vwCompanyTypesDataSet
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	''' <summary>
	''' List of OrderAttribute objects, empty by default, so queries carry no ORDER BY until callers
	''' add entries.
	''' </summary>
	Private orderArray As ArrayList
	''' <summary>
	''' Cached parameter objects holding the last name and flag; the parameterless Fill and FillPage
	''' overloads read their values back, so they need values stored by SetFillParameters first.
	''' </summary>
	Private fillDataParameters() As DbParameter
	Private rowxCompanyTypes As vwCompanyTypesDataSet.xCompanyTypesRow
	Private m_RecordCount As Integer
	Private m_TopRowCount As Integer

	Public Sub New()
		' The data store is created once here, and Cleanup disposes it after each fill and count.
		dsDefault = New DeKlarit.Data.DataStore(New DeKlarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Xcompanytypes()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Builds ORDER BY text, writing DESC for each entry whose ascending flag differs from
	''' AscendingOrder. Example: CompanyTypeName ascending then CompanyTypeID descending gives "
	''' ORDER BY  TM1.[CompanyTypeName],  TM1.[CompanyTypeID] DESC" for True and " ORDER BY
	''' TM1.[CompanyTypeName] DESC,  TM1.[CompanyTypeID]" for False; an empty list gives an empty
	''' string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sOrderSep As String = ""

		If ListOrder.Count > 0 Then
			sOrderSep = " ORDER BY "
		End If
		Dim oOrderAttribute As OrderAttribute
		For Each oOrderAttribute In ListOrder
			If oOrderAttribute.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & sOrderSep & " " & oOrderAttribute.OrderAttributeString
			Else
				orderString = orderString & sOrderSep & " " & oOrderAttribute.OrderAttributeString & " DESC"
			End If
			sOrderSep = ", "
		Next
		Return orderString
	End Function

	''' <summary>
	''' Always reports Passthrough; assigned values are discarded.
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

	''' <summary>
	''' Returns a new empty collection on each read, so added mappings are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Creates no schema and touches no database; it returns the tables already in the dataset as
	''' an array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

	''' <summary>
	''' Writing back is not supported; every call throws.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException
	End Function

	''' <summary>
	''' Builds the two parameter objects once through the SqlClient provider factory and caches
	''' them, so later calls return the same array. They only carry values for the parameterless
	''' overloads; the SQL commands bind their own parameters.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim parmstrCompanyType As DbParameter = factory.CreateParameter()
			parmstrCompanyType.ParameterName = "strCompanyType"
			parmstrCompanyType.DbType = DbType.String
			Dim parmblnShow As DbParameter = factory.CreateParameter()
			parmblnShow.ParameterName = "blnShow"
			parmblnShow.DbType = DbType.Boolean
			fillDataParameters = New DbParameter() {parmstrCompanyType, parmblnShow}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Ensures the cache exists, then stores the name at index 0 and the flag at index 1, the
	''' positions the parameterless overloads read back.
	''' </summary>
	Private Sub SetFillParameters(ByVal strCompanyType As String, ByVal blnShow As Boolean)
		If fillDataParameters Is Nothing Then
			Me.GetFillParameters()
		End If
		fillDataParameters(0).Value = strCompanyType
		fillDataParameters(1).Value = blnShow
	End Sub

	''' <summary>
	''' Fills every matching row: a maxRows of -1 makes executePrivate skip TOP and never stop
	''' early. Returns 0 regardless of how many rows were added.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwCompanyTypesDataSet, ByVal strCompanyType As String, ByVal blnShow As Boolean) As Integer Implements IvwCompanyTypesDataAdapter.Fill
		Me.Initialize()
		' The connection comes from the store, joined to the current transaction when one is set.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwCompanyTypesSet = dataSet
		Me.SetFillParameters(strCompanyType, blnShow)
		' executePrivate reads these fields rather than taking the name and flag as arguments.
		AV8strComp = strCompanyType
		AV9blnShow = blnShow
		' The order text is rebuilt on each call, so changes to Order made after construction take
		' effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			Me.executePrivate(0, -1)
		Finally
			' Runs even when the query throws, so the data store is disposed on every path.
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Works like Fill but passes a window: startRow is the number of matching rows to skip and
	''' maxRows the page size.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As vwCompanyTypesDataSet, ByVal strCompanyType As String, ByVal blnShow As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCompanyTypesDataAdapter.FillPage
		Me.Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwCompanyTypesSet = dataSet
		Me.SetFillParameters(strCompanyType, blnShow)
		AV8strComp = strCompanyType
		AV9blnShow = blnShow
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			Me.executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts matching rows and also stores the arguments for later parameterless fills.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal strCompanyType As String, ByVal blnShow As Boolean) As Integer Implements IvwCompanyTypesDataAdapter.GetRecordCount
		Try
			Me.SetFillParameters(strCompanyType, blnShow)
			Return GetInternalRecordCount(strCompanyType, blnShow)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount(ByVal strCompanyType As String, ByVal blnShow As Boolean) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Only the name and flag conditions are used here; the Filter text is not part of this
		' count.
		Dim m_WhereString As String = " WHERE ([CompanyTypeName] like '%' + @strCompanyType + '%') AND ([CompanyTypeShow] = @blnShow)"
		scmdbuf = "SELECT COUNT(*) FROM [xCompanyTypes]" + m_WhereString + "  "
		cmxCompanyTypesSelect1 = connDefault.GetCommand(scmdbuf, False)
		If cmxCompanyTypesSelect1.IDbCommand.Parameters.Count = 0 Then
			cmxCompanyTypesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", System.Data.DbType.String, 50))
			cmxCompanyTypesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@blnShow", System.Data.DbType.Boolean))
		End If
		' Trailing spaces are removed and the value is padded with % to 50 characters, the
		' declared parameter size. For "Bank" that gives "Bank" followed by 46 % signs, which LIKE
		' treats as wildcards.
		lV8strComp = StringUtil.PadRight(StringUtil.RTrim(strCompanyType), 50, "%")
		cmxCompanyTypesSelect1.SetParameter(0, lV8strComp)
		cmxCompanyTypesSelect1.SetParameter(1, blnShow)
		cmxCompanyTypesSelect1.ErrorMask = cmxCompanyTypesSelect1.ErrorMask Or DeKlarit.Data.ErrorMask.NotFound
		xCompanyTypesSelect1 = cmxCompanyTypesSelect1.FetchData()
		' A NULL count is treated as 0.
		If xCompanyTypesSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = xCompanyTypesSelect1.GetInt32(0)
		End If
		xCompanyTypesSelect1.Close()
		Return m_RecordCount
	End Function

	''' <summary>
	''' Generic IDataAdapter entry point: a typed dataset is filled directly, while any other
	''' dataset gets a fresh typed dataset that is filled and merged into it. Either way it relies
	''' on parameters stored by an earlier call.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwCompanyTypesDataAdapter.Fill
		vwCompanyTypesSet = TryCast(dataSet, vwCompanyTypesDataSet)
		If Not vwCompanyTypesSet Is Nothing Then
			Return Fill(vwCompanyTypesSet)
		Else
			vwCompanyTypesSet = New vwCompanyTypesDataSet
			Fill(vwCompanyTypesSet)
			dataSet.Merge(vwCompanyTypesSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Same dispatch as the generic Fill, passing the page window through.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCompanyTypesDataAdapter.FillPage
		vwCompanyTypesSet = TryCast(dataSet, vwCompanyTypesDataSet)
		If Not vwCompanyTypesSet Is Nothing Then
			Return FillPage(vwCompanyTypesSet, startRow, maxRows)
		Else
			vwCompanyTypesSet = New vwCompanyTypesDataSet
			FillPage(vwCompanyTypesSet, startRow, maxRows)
			dataSet.Merge(vwCompanyTypesSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Replays the stored name and flag, and throws ArgumentException when no earlier call has
	''' created the parameter cache.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwCompanyTypesDataSet) As Integer Implements IvwCompanyTypesDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Me.Fill(dataSet, DirectCast(fillDataParameters(0).Value.ToString(), String), Boolean.Parse(fillDataParameters(1).Value.ToString()))
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function

	Public Overridable Function FillPage(ByVal dataSet As vwCompanyTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCompanyTypesDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			Me.FillPage(dataSet, DirectCast(fillDataParameters(0).Value.ToString(), String), Boolean.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function

	''' <summary>
	''' Builds and runs the select for the window given by startRow and maxRows. A negative maxRows
	''' reads everything, startRow 0 uses SELECT TOP maxRows, and any other start uses nested TOP
	''' queries. Each fetched row is copied into a new xCompanyTypes row and accepted, and the store
	''' is disposed at the end.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		' When set, filterString is placed directly after WHERE, ahead of the fixed name and flag
		' conditions.
		m_WhereString = " WHERE " + filterString + "  (TM1.[CompanyTypeName] like '%' + @strCompanyType + '%') AND (TM1.[CompanyTypeShow] = @blnShow)"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[CompanyTypeID], TM1.[CompanyTypeName], TM1.[CompanyTypeShow] FROM [xCompanyTypes] TM1" + m_WhereString + orderString + ""
			Else
				' m_WhereString always begins with WHERE here, so its trimmed text is never empty
				' and the AND separator is chosen.
				If m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c}) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' Counts the matching rows to size the page. Example: 25 rows with startRow 20 and
				' maxRows 10 give m_TopRowCount 5, while startRow 30 gives 0 and no query runs.
				Dim numRows As Integer = GetInternalRecordCount(AV8strComp, AV9blnShow)
				m_TopRowCount = IIf(numRows >= startRow + maxRows, maxRows, IIf(numRows >= startRow, numRows - startRow, 0))
				If m_TopRowCount > 0 Then
					' The inner query skips the first startRow IDs and takes the next maxRows IDs,
					' and the outer query returns those rows. The same ORDER BY text is used at
					' every level, so the skipped rows and the page come from one sort.
					scmdbuf = "SELECT TM1.[CompanyTypeID], TM1.[CompanyTypeName], TM1.[CompanyTypeShow] FROM [xCompanyTypes] TM1 WHERE TM1.[CompanyTypeID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[CompanyTypeID] " + " FROM [xCompanyTypes] TM1" + m_WhereString + sWhereSep + "TM1.[CompanyTypeID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[CompanyTypeID] " + " FROM [xCompanyTypes] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString + ""
				Else
					Return
				End If
			End If
		Else
			' A negative maxRows means no TOP, so all matching rows are returned.
			scmdbuf = "SELECT TM1.[CompanyTypeID], TM1.[CompanyTypeName], TM1.[CompanyTypeShow] FROM [xCompanyTypes] TM1" + m_WhereString + orderString + " "
		End If
		cmxCompanyTypesSelect2 = connDefault.GetCommand(scmdbuf, False)
		If cmxCompanyTypesSelect2.IDbCommand.Parameters.Count = 0 Then
			cmxCompanyTypesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", System.Data.DbType.String, 50))
			cmxCompanyTypesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@blnShow", System.Data.DbType.Boolean))
		End If
		' Same padding as in GetInternalRecordCount, so the count and the page see the same
		' matches.
		lV8strComp = StringUtil.PadRight(StringUtil.RTrim(AV8strComp), 50, "%")
		cmxCompanyTypesSelect2.SetParameter(0, lV8strComp)
		cmxCompanyTypesSelect2.SetParameter(1, AV9blnShow)
		cmxCompanyTypesSelect2.ErrorMask = cmxCompanyTypesSelect2.ErrorMask Or DeKlarit.Data.ErrorMask.NotFound
		xCompanyTypesSelect2 = cmxCompanyTypesSelect2.FetchData()

		Dim iRowCount As Integer = 0

		' iRowCount never equals -1, so an unbounded fill reads until the reader is exhausted;
		' otherwise at most maxRows rows are copied.
		While cmxCompanyTypesSelect2.HasMoreRows AndAlso iRowCount <> maxRows
			m_CompanyTypeID = dsDefault.Db.GetInt64(xCompanyTypesSelect2, 0, m__CompanyTypeIDIsNull)
			m_CompanyTypeName = dsDefault.Db.GetString(xCompanyTypesSelect2, 1, m__CompanyTypeNameIsNull)
			m_CompanyTypeShow = dsDefault.Db.GetBoolean(xCompanyTypesSelect2, 2, m__CompanyTypeShowIsNull)
			rowxCompanyTypes = vwCompanyTypesSet.xCompanyTypes.NewxCompanyTypesRow()
			' The IsNull flags set by the reads decide whether a column gets DBNull or the value
			' read.
			rowxCompanyTypes("CompanyTypeID") = IIf(m__CompanyTypeIDIsNull, Convert.DBNull, m_CompanyTypeID)
			rowxCompanyTypes("CompanyTypeName") = IIf(m__CompanyTypeNameIsNull, Convert.DBNull, m_CompanyTypeName)
			AddRowXcompanytypes()
			iRowCount = iRowCount + 1
			' Advances the reader; the loop test checks this flag.
			cmxCompanyTypesSelect2.HasMoreRows = xCompanyTypesSelect2.Read
		End While
		xCompanyTypesSelect2.Close()
		Cleanup()
	End Sub

	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Rows are accepted right after being added, so the dataset marks them unchanged rather than
	''' as inserts.
	''' </summary>
	Private Sub AddRowXcompanytypes()
		vwCompanyTypesSet.xCompanyTypes.AddxCompanyTypesRow(rowxCompanyTypes)
		rowxCompanyTypes.AcceptChanges()
	End Sub

	''' <summary>
	''' Keeps the raw condition together with the text from QueryHelper.AddFilterString; only the
	''' latter goes into executePrivate's SQL.
	''' </summary>
	Public Property Filter() As String Implements IvwCompanyTypesDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Xcompanytypes()
		Order = New ArrayList()
	End Sub

	''' <summary>
	''' Maps an Attribute value to its column text by its position in attributeNames.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	''' <summary>
	''' Resets the query buffers and row fields before each fill. When no transaction was set, it
	''' takes the one stored in the thread's named data slot, so a fill joins a transaction already
	''' held by the same thread.
	''' </summary>
	Private Sub Initialize()
		resourceManager = DeKlarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		AV8strComp = ""
		AV9blnShow = False
		scmdbuf = ""
		m_WhereString = ""
		lV8strComp = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0
		m__CompanyTypeIDIsNull = False
		m_CompanyTypeID = 0
		m__CompanyTypeNameIsNull = False
		m_CompanyTypeName = ""
		m__CompanyTypeShowIsNull = False
		m_CompanyTypeShow = False
		If Transaction Is Nothing Then
			Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	Public Enum Attribute
		CompanyTypeID
		CompanyTypeName
	End Enum

	''' <summary>
	''' One ORDER BY entry, holding a column and a direction; the column text is looked up once, at
	''' construction.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			OrderAttributeAscending = True
			OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Indexed by Attribute value, so entries must stay in the enum's order: CompanyTypeID is 0 and
	''' CompanyTypeName is 1.
	''' </summary>
	Private Shared attributeNames() As String = {"TM1.[CompanyTypeID]", "TM1.[CompanyTypeName]"}

	' -----------------------------------------------------------------------------------------------------------
	Private scmdbuf As String
	Private sWhereSep As String
	Private m_WhereString As String
	Private m__CompanyTypeIDIsNull As Boolean
	Private m_CompanyTypeID As Int64
	Private m__CompanyTypeNameIsNull As Boolean
	Private m_CompanyTypeName As String
	Private m__CompanyTypeShowIsNull As Boolean
	Private m_CompanyTypeShow As Boolean
	''' <summary>
	''' Current name and flag, set by Fill and FillPage and read by executePrivate, including for
	''' the paging count.
	''' </summary>
	Private AV8strComp As String
	Private AV9blnShow As Boolean
	Private lV8strComp As String
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private cmxCompanyTypesSelect1 As ReadWriteCommand
	Private xCompanyTypesSelect1 As IDataReader
	Private cmxCompanyTypesSelect2 As ReadWriteCommand
	Private xCompanyTypesSelect2 As IDataReader
End Class
