' Reads audit rows for one asset search into the eaTransaction table of a
' vwReportAuditByAssetDataSet, acting as a read-only IDataAdapter. Each Fill or FillPage call
' follows the same steps. Initialize resets state, a connection is taken from the DataStore, and
' the search text is stored both in the fill parameter and in AV8strAsse. The ORDER BY text is
' rebuilt from Order, and executePrivate builds the SQL, runs it and copies the rows. The
' overloads without a search text reuse the value left in the fill parameter by an earlier call,
' while GetRecordCount runs a matching COUNT(*) query.
Imports System
Imports System.Data
Imports System.Collections
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwReportAuditByAssetDataAdapter
	Implements IDataAdapter, IvwReportAuditByAssetDataAdapter
	''' <summary>
	''' Target data set for the current fill; AddRowEatransaction writes into it, so it must be set
	''' before executePrivate runs.
	''' </summary>
	Dim vwReportAuditByAssetSet as vwReportAuditByAssetDataSet
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition as String
	Private filterString as String
	Private filterStringCond as String
	Private orderString as String
	Private reverseOrderString as String
	Private orderArray as ArrayList
       Private fillDataParameters() As DbParameter
	Private roweaTransaction As vwReportAuditByAssetDataSet.eaTransactionRow
	Private m_RecordCount As Integer ' Record count when user asks for it
	Private m_AssetID As Long
	Private m_TransactionTypeID As Long
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String
	Private m_TransactionDate As DateTime
	Private m__AssetNoIsNull As Boolean
	Private m__TransactionDateIsNull As Boolean
	Private m__TransactionCommentsIsNull As Boolean
	Private m__AssetIDIsNull As Boolean
	Private m__TransactionTypeIDIsNull As Boolean
	Private m__AssetIsDisposedIsNull As Boolean
	Private m_AssetIsDisposed As Boolean
	''' <summary>
	''' Asset search text handed from Fill or FillPage to executePrivate, which takes only paging
	''' arguments.
	''' </summary>
	Private AV8strAsse As String
	Private lV8strAsse As String
	Private m_AssetNo As String
	Private m_TransactionComments As String
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	Private cmeaTransactionSelect1 As ReadWriteCommand
	Private eaTransactionSelect1 As IDataReader
	Private cmeaTransactionSelect2 As ReadWriteCommand
	Private eaTransactionSelect2 As IDataReader

	Public Enum Attribute
		TransactionTypeID
		AssetNo
		TransactionDate
		TransactionComments
	End Enum

	''' <summary>
	''' Column expressions indexed by the Attribute value, so their order must match the enum
	''' declaration; they use the TM1 and T2 aliases of the executePrivate queries.
	''' </summary>
	Private Shared attributeNames() As String = {
		"TM1.[TransactionTypeID]",
		"T2.[AssetNo]",
		"TM1.[TransactionDate]",
		"TM1.[TransactionComments]"}

	''' <summary>
	''' Builds the DataStore once for the adapter's lifetime and installs the default sort,
	''' ascending by TransactionTypeID.
	''' </summary>
	Public Sub New()
		dsDefault = new DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
		Init_order_Eatransaction()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Public Property Transaction As IDbTransaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set
			daCurrentTransaction = value
		End Set
	End Property
	
	Public Property Order As ArrayList
		Get
			Order = orderArray
		End Get
		Set
			orderArray = value
		End Set
	End Property

	Public Class OrderAttribute
		Public OrderAttributeName as Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' Resolves the SQL column text once here, so building the ORDER BY needs no further
			' lookup.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	
	End Class
	
	''' <summary>
	''' Joins the attributes into an ORDER BY clause, adding DESC when an attribute's direction
	''' differs from AscendingOrder. With the default list of one ascending TransactionTypeID, True
	''' gives ' ORDER BY  TM1.[TransactionTypeID]' and False gives the same text with ' DESC'
	''' appended. An empty list returns an empty string.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim strOrder as String = ""
		Dim strSep as String = ""
		If (ListOrder.Count > 0) Then
			strSep = " ORDER BY "
		End If
		Dim orderAttribute as OrderAttribute
		For Each orderAttribute in ListOrder
			If orderAttribute.OrderAttributeAscending = AscendingOrder Then
				strOrder = strOrder & strSep & " " & orderAttribute.OrderAttributeString
			Else
				strOrder = strOrder & strSep & " " & orderAttribute.OrderAttributeString & " DESC"
			End If
			' Only the first attribute follows ORDER BY; every later one is preceded by a comma.
			strSep = ", "
		Next
		GetOrderString = strOrder
	End Function
	
	''' <summary>
	''' The setter discards its value, so the getter always reports Passthrough.
	''' </summary>
	Public Property MissingMappingAction As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction 
		Get
			MissingMappingAction = System.Data.MissingMappingAction.Passthrough
		End Get
		Set
		End Set
	End Property


	''' <summary>
	''' The setter discards its value, so the getter always reports Ignore.
	''' </summary>
	Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction 
		Get
			MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
		End Get
		Set
		End Set
	End Property


	''' <summary>
	''' Returns a new empty collection on each access; filling does not consult table mappings.
	''' </summary>
	Public ReadOnly Property TableMappings As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			TableMappings = New DataTableMappingCollection
		End Get
	End Property


	''' <summary>
	''' Returns the data set's existing tables without adding or changing any schema.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

	''' <summary>
	''' Writing back is not supported; the adapter only reads.
	''' </summary>
	Public Overridable Function [Update](ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
		Throw New InvalidOperationException
	End Function
	
       Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
           ' Creates the single SqlClient parameter once and caches it, so its Value carries the
           ' last search text to the overloads that take none.
           If fillDataParameters Is Nothing Then
               Dim fillDataParameter0 As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
               fillDataParameter0.ParameterName = "strAssetNo"
               fillDataParameter0.DbType = DbType.String
               fillDataParameters = New DbParameter() {fillDataParameter0}
           End If
           GetFillParameters = fillDataParameters
       End Function

	''' <summary>
	''' Creates the parameter array when it does not exist yet and stores the value on every
	''' call.
	''' </summary>
	Private Sub SetFillParameters(strAssetNo As String)
		If (fillDataParameters Is Nothing) Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = strAssetNo
	End Sub


	''' <summary>
	''' Returns 0 rather than a row count. Initialize runs before the connection is fetched because
	''' it may pick up the transaction from the thread slot.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwReportAuditByAssetDataSet, strAssetNo As String) As Integer Implements IvwReportAuditByAssetDataAdapter.Fill
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwReportAuditByAssetSet = dataSet
		SetFillParameters(strAssetNo)
		' Kept in a field because executePrivate reads the search text from here.
		AV8strAsse = strAssetNo
		' Set-up Order parameters
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		' Cleanup disposes the DataStore whether or not the query throws.
		Try
			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
		
	''' <summary>
	''' Same sequence as Fill, but passes startRow and maxRows through to executePrivate for paging.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As vwReportAuditByAssetDataSet, ByVal strAssetNo As String, ByVal startRow as Integer, ByVal maxRows as Integer) As Integer Implements IvwReportAuditByAssetDataAdapter.FillPage
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwReportAuditByAssetSet = dataSet
		SetFillParameters(strAssetNo)
		AV8strAsse = strAssetNo
		' Set-up Order parameters
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function




	''' <summary>
	''' Counts matching rows without filling anything; SetFillParameters also records the search
	''' text for later overloads that take none.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal strAssetNo As String) As Integer Implements IvwReportAuditByAssetDataAdapter.GetRecordCount
		Try
			SetFillParameters(strAssetNo)
			GetRecordCount = GetInternalRecordCount(strAssetNo)
		Finally
			Cleanup()
		End Try
	End Function
	
	
	
	Private Function GetInternalRecordCount(ByVal strAssetNo As String) As Integer
		connDefault  = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Same fixed conditions as executePrivate, but under the T1 alias and without the Filter
		' text or ordering.
		Dim whereString As String = " WHERE (T1.[TransactionTypeID] = 5) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0)"
		scmdbuf = "SELECT COUNT(*) FROM ([eaTransaction] T1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = T1.[AssetID])" & whereString & "  "
		cmeaTransactionSelect1 = connDefault.GetCommand(scmdbuf, False)
		If cmeaTransactionSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter( "@strAssetNo", DbType.String, 50 ))
		End If
		' Trims trailing spaces and pads with '%' to 50 characters, the declared parameter size.
		' For 'A12' this gives 'A12' followed by 47 '%' characters, and the '%' around the
		' parameter in the LIKE makes it a substring match.
		lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
		cmeaTransactionSelect1.SetParameter(0, lV8strAsse)
		cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask or ErrorMask.NotFound
		eaTransactionSelect1 = cmeaTransactionSelect1.FetchData()
		' A NULL count is stored as 0.
		If eaTransactionSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = eaTransactionSelect1.GetInt32(0)
		End If
		eaTransactionSelect1.Close()
		Return m_RecordCount
	End Function


	
	''' <summary>
	''' A typed data set is filled directly; any other DataSet receives a new typed set's rows
	''' through Merge.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IvwReportAuditByAssetDataAdapter.Fill, IDataAdapter.Fill
		vwReportAuditByAssetSet = TryCast(dataSet, vwReportAuditByAssetDataSet)
		If (not vwReportAuditByAssetSet is Nothing) Then
			Return Fill(vwReportAuditByAssetSet )
		End if 
		vwReportAuditByAssetSet =  New vwReportAuditByAssetDataSet
		Fill(vwReportAuditByAssetSet )
		dataSet.Merge(vwReportAuditByAssetSet)
		Return 0
	End Function


	Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow as Integer, ByVal maxRows as Integer) As Integer Implements IvwReportAuditByAssetDataAdapter.FillPage
		vwReportAuditByAssetSet = TryCast(dataSet, vwReportAuditByAssetDataSet)
		If (not vwReportAuditByAssetSet is Nothing) Then
			Return FillPage(vwReportAuditByAssetSet, startRow, maxRows)
		End If
		vwReportAuditByAssetSet = New vwReportAuditByAssetDataSet
		FillPage(vwReportAuditByAssetSet, startRow, maxRows)
		dataSet.Merge(vwReportAuditByAssetSet)
		Return 0
	End Function
	
	''' <summary>
	''' Needs a search text stored by an earlier call that took one; without the parameter array it
	''' throws ArgumentException.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwReportAuditByAssetDataSet) As Integer Implements IvwReportAuditByAssetDataAdapter.Fill
		If not (fillDataParameters is nothing) Then
			Fill(dataSet, fillDataParameters(0).Value.ToString())
		Else
			Throw New ArgumentException()
		End If
		Return 0
	End Function

	Public Overridable Function FillPage(ByVal dataSet As vwReportAuditByAssetDataSet, ByVal startRow as Integer, ByVal maxRows as Integer) As Integer Implements IvwReportAuditByAssetDataAdapter.FillPage
		If not (fillDataParameters is nothing) Then
			FillPage(dataSet, fillDataParameters(0).Value.ToString(), startRow, maxRows)
		Else
		    Throw New ArgumentException()
		End If
		Return 0
	End Function


	
	''' <summary>
	''' Builds one of three queries. A maxRows below 0 reads all rows, and startRow 0 uses TOP
	''' maxRows. Any other start wraps the query in ROW_NUMBER over orderString and keeps rows
	''' startRow+1 to startRow+maxRows, so startRow 20 with maxRows 10 keeps rows 21 to 30.
	''' </summary>
	Public Sub executePrivate(Byval startRow As Integer, ByVal maxRows as Integer)
		' The Filter text goes right after WHERE, ahead of the fixed conditions: TransactionTypeID
		' 5, an asset number containing the search text, and an asset that is not disposed. When
		' no Filter was set, filterString is Nothing and adds no text.
		m_WhereString = " WHERE " & filterString & "  (TM1.[TransactionTypeID] = 5) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0)"
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[TransactionID], T2.[AssetNo], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], TM1.[TransactionTypeID], T2.[AssetIsDisposed] " & " FROM ([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID])" & m_WhereString & orderString & ""
			Else
				If String.Compare(m_WhereString.TrimEnd(" "c),"".TrimEnd(" "c), False) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' ROW_NUMBER needs an ORDER BY inside OVER, so this paged form depends on Order
				' holding at least one attribute.
				scmdbuf = " SELECT * FROM ( SELECT " & " TM1.[TransactionID], T2.[AssetNo], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], TM1.[TransactionTypeID], T2.[AssetIsDisposed], ROW_NUMBER() OVER " & " ( " & orderString & " ) AS DK_PAGENUM " & "  FROM ([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow+maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], TM1.[TransactionTypeID], T2.[AssetIsDisposed] FROM ([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID])" & m_WhereString & orderString & " "
		End If
		cmeaTransactionSelect2 = connDefault.GetCommand(scmdbuf, False)
		If cmeaTransactionSelect2.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect2.IDbCommand.Parameters.Add( dsDefault.GetDbParameter( "@strAssetNo", DbType.String, 50 ))
		End If
		' Same '%' padding as GetInternalRecordCount, applied to the search text saved by Fill or
		' FillPage.
		lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")
		cmeaTransactionSelect2.SetParameter(0, lV8strAsse)
		cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask or ErrorMask.NotFound
		eaTransactionSelect2 = cmeaTransactionSelect2.FetchData()
		Dim foundRows as Integer = 0
		' Stops at the end of the data or once maxRows rows are copied; with maxRows -1 the
		' counter never matches, so every row is read. Read updates HasMoreRows at the end of each
		' pass.
		While cmeaTransactionSelect2.HasMoreRows AndAlso foundRows <> maxRows
			m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
			m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 2, m__TransactionDateIsNull)
			m_TransactionComments = dsDefault.Db.GetString(eaTransactionSelect2, 3, m__TransactionCommentsIsNull)
			m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 4, m__AssetIDIsNull)
			m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 5, m__TransactionTypeIDIsNull)
			m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaTransactionSelect2, 6, m__AssetIsDisposedIsNull)
			m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
			m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaTransactionSelect2, 6, m__AssetIsDisposedIsNull)
			' Only AssetNo, TransactionDate and TransactionComments go into the new row. A NULL
			' database value becomes DBNull.Value through the IsNull flags set by the reads above.
			roweaTransaction = vwReportAuditByAssetSet.eaTransaction.NeweaTransactionRow()
			roweaTransaction("AssetNo") = IIf(m__AssetNoIsNull, DBNull.Value, m_AssetNo )
			roweaTransaction("TransactionDate") = IIf(m__TransactionDateIsNull, DBNull.Value, m_TransactionDate )
			roweaTransaction("TransactionComments") = IIf(m__TransactionCommentsIsNull, DBNull.Value, m_TransactionComments )
			AddRowEatransaction()
			foundRows = foundRows + 1
			cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read()
		End While
		eaTransactionSelect2.Close()
		' Disposes the DataStore here as well; Fill and FillPage call Cleanup again in their
		' Finally blocks.
		Cleanup()
	End Sub
	
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Accepting the row right after adding it leaves it Unchanged rather than Added.
	''' </summary>
	Private Sub AddRowEatransaction()
		vwReportAuditByAssetSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
		roweaTransaction.AcceptChanges()
	End Sub

	Public Property Filter() As String Implements IvwReportAuditByAssetDataAdapter.Filter
		Get
			Filter = filterCondition
		End Get

		Set
			' Keeps the raw condition for the getter and the SQL fragment built from it for
			' executePrivate, which uses it on the next fill.
			filterCondition = value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property    

	Private Sub Init_order_Eatransaction()
		Me.Order = new ArrayList()
		Order.Add(New OrderAttribute(Attribute.TransactionTypeID, True))
	End Sub

	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	''' <summary>
	''' Resets the per-call fields so values from a previous fill don't carry into this one.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
		AV8strAsse = ""
		scmdbuf = ""
		m_WhereString = ""
		lV8strAsse = ""
		m_RecordCount = 0
		sWhereSep = ""
		m__AssetNoIsNull = False
		m_AssetNo = ""
		m__TransactionDateIsNull = False
		m_TransactionDate = Nothing
		m__TransactionCommentsIsNull = False
		m_TransactionComments = ""
		m__AssetIDIsNull = False
		m_AssetID = 0
		m__TransactionTypeIDIsNull = False
		m_TransactionTypeID = 0
		m__AssetIsDisposedIsNull = False
		m_AssetIsDisposed = False
		' When no transaction was assigned, takes the one stored in the thread's named data slot,
		' so the query joins a transaction begun elsewhere on the same thread.
		If (Transaction Is Nothing) Then 
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

End Class
