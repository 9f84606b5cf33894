' Reads attachment records, joined with their attachment type, from SQL Server into a typed
' sAttachmentDataSet through the IDataAdapter contract, supporting whole-table fills, page fills
' and a row count. Callers set Filter and Order first. Each Fill or FillPage then resets working
' state in Initialize and takes a connection from the shared DataStore, inside Transaction or else
' the thread's stored transaction. It rebuilds the ORDER BY text and lets executePrivate build the
' SELECT, read each row and append it to the xAttachment table. Every fill and count ends in
' Cleanup, which disposes the DataStore created in the constructor; Update throws, so the adapter
' only reads.
Option Strict Off
Option Explicit On

Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Collections
Imports Microsoft.VisualBasic
Imports System.Type
Imports Deklarit.Data

Public Class sAttachmentDataAdapter
	Implements System.Data.IDataAdapter, IsAttachmentDataAdapter

	'  ***********  Private variable declarations  ***********

	Private sAttachmentSet As sAttachmentDataSet
	''' <summary>
	''' Explicit transaction for all queries; when left Nothing, Initialize fills it from the
	''' thread's named transaction slot before each fill.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	''' <summary>
	''' List of OrderAttribute objects that GetOrderString turns into ORDER BY text; an empty list
	''' produces no ORDER BY at all.
	''' </summary>
	Private orderArray As ArrayList
	Private fillDataParameters() As System.Data.Common.DbParameter
	
	' *******  Define rows for result set tables *******
	Private rowxAttachment As sAttachmentDataSet.xAttachmentRow
	''' <summary>
	''' Row count from the last count query; executePrivate uses it to size a page that does not
	''' start at row zero.
	''' </summary>
	Private m_RecordCount As Integer
	''' <summary>
	''' Rows a later page can still return; only its zero case is acted on, ending the fill before
	''' any query runs.
	''' </summary>
	Private m_TopRowCount As Integer
	Private m_AttachmentID As Long
	Private m_AttachmentTypeID As Long
	

	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' Joins the NOT IN condition onto the inner paged query: WHERE when filterString is blank, AND
	''' when executePrivate treats filterString as already holding a WHERE clause.
	''' </summary>
	Private sWhereSep As String
	''' <summary>
	''' Null flags set by each column read in executePrivate; a True flag stores DBNull in the row
	''' instead of the value.
	''' </summary>
	Private m__AttachmentIDIsNull As Boolean
	Private m__AttachmentFileNameIsNull As Boolean
	Private m__AttachmentTypeDescriptionIsNull As Boolean
	Private m__AttachmentTypeIDIsNull As Boolean
	Private m_AttachmentFileName As String
	Private m_AttachmentTypeDescription As String
	''' <summary>
	''' Created once in the constructor and disposed by Cleanup at the end of each fill or count.
	''' </summary>
	Private dsDefault As DataStore
	Private resourceManager As Resources.ResourceManager
	Private resourceManagerTables As Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	Private cmxAttachmentSelect1 As ReadWriteCommand
	Private xAttachmentSelect1 As IDataReader
	Private cmxAttachmentSelect2 As ReadWriteCommand
	Private xAttachmentSelect2 As IDataReader


	'  *****************************************************************
	'  Constructor: Initializes the Data Adapter
	'  *****************************************************************
	Public Sub New()
		MyBase.New()
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Xattachment()
		' With the empty list from Init_order_Xattachment both strings start empty; Fill and
		' FillPage rebuild them so Order changes made after construction are honoured.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	'  *********************************************************************
	'  Public Transaction property - if this property is set to a valid
	'  transaction then the select will execute within that database transaction
	'  *********************************************************************
	Public Property Transaction() As System.Data.IDbTransaction
	Get
		Transaction = daCurrentTransaction
	End Get
	Set(ByVal Value As System.Data.IDbTransaction)
		daCurrentTransaction = Value
	End Set
	End Property

	'  *********************************************************************
	'  Public Order property  
	'  *********************************************************************
	Public Property Order() As ArrayList
	Get
		Order = orderArray
	End Get
	Set(ByVal Value As ArrayList)
		orderArray = Value
	End Set
	End Property


	'  ******************************************************************
	'  Returns the ORDER BY query string
	'  ******************************************************************
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim OrderSubString As String = ""
		Dim sWhereSep As String
		Dim currentAttribute As OrderAttribute
		
		sWhereSep = ""


		' ListOrder must not be Nothing, since Count is read directly.
		If ((ListOrder.Count > 0)) Then
			sWhereSep = " ORDER BY "
		Else
			sWhereSep = ""
		End If

		For Each currentAttribute In ListOrder
			' An attribute keeps its natural direction when its flag matches AscendingOrder and
			' gets DESC otherwise, so passing False flips every column. Example: FileName
			' ascending then ID descending with True gives " ORDER BY  TM1.[AttachmentFileName],
			' TM1.[AttachmentID] DESC"; with False the DESC moves to FileName.
			If ((currentAttribute.OrderAttributeAscending = AscendingOrder)) Then
				OrderSubString = OrderSubString & sWhereSep & " " & currentAttribute.OrderAttributeString
			Else
				OrderSubString = OrderSubString & sWhereSep & " " & currentAttribute.OrderAttributeString & " DESC"
			End If
			' Only the first column follows ORDER BY; every later column is joined with a comma.
			sWhereSep = ", "
		Next
		GetOrderString = OrderSubString
	End Function

	'  ******************************************************************
	'  IDataAdapter members
	'  ******************************************************************
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
	Get
		' The setter below discards its value, so this getter always reports Passthrough.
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
		' A new empty collection is returned on each read, so mappings added through it are not
		' kept, and the fill code does not consult them.
		Return New System.Data.Common.DataTableMappingCollection()
	End Get
	End Property

	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		' Returns the tables already in the dataset without reading the database; schemaType is
		' ignored, and an empty dataset gives a zero-length array.
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function

	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' Writing changes back is not supported; the adapter only reads.
		Throw New InvalidOperationException()
	End Function

	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' Built on the first call and cached; the array stays empty because none of the queries
		' take parameters.
		If fillDataParameters Is Nothing Then
			System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
			fillDataParameters = New System.Data.Common.DbParameter() {}
		End If
		Return fillDataParameters
	End Function

	' Fills an untyped dataset, merging the results when it is not a typed dataset
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsAttachmentDataAdapter.Fill
		Dim l_rtnValue As Integer

		' A typed set is filled directly; any other DataSet gets a fresh typed set that is filled
		' and then merged into it. The return value is 0 either way.
		sAttachmentSet = TryCast(dataSet, sAttachmentDataSet)
		If Not sAttachmentSet Is Nothing Then
			l_rtnValue = Fill(sAttachmentSet)
		Else
			sAttachmentSet = New sAttachmentDataSet()
			Fill(sAttachmentSet)
			dataSet.Merge(sAttachmentSet)
			l_rtnValue = 0
		End If
		Return l_rtnValue
	End Function

	' Fills an untyped dataset with requested page of records
	Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAttachmentDataAdapter.FillPage
		Dim l_rtnValue As Integer

		' Same typed-or-merge dispatch as Fill, passing the page bounds through unchanged.
		sAttachmentSet = TryCast(dataSet, sAttachmentDataSet)
		If Not sAttachmentSet Is Nothing Then
			l_rtnValue = FillPage(sAttachmentSet, startRow, maxRows)
		Else
			sAttachmentSet = New sAttachmentDataSet()
			FillPage(sAttachmentSet, startRow, maxRows)
			dataSet.Merge(sAttachmentSet)
			l_rtnValue = 0
		End If
		Return l_rtnValue
	End Function
	
	Public Overridable Overloads Function Fill(ByVal dataSet As sAttachmentDataSet) As Integer Implements IsAttachmentDataAdapter.Fill
		Dim l_rtnValue As Integer
		
		' Initialize must run before the connection is taken, since it may pull the transaction
		' from the thread slot that GetReadWriteConnection then uses.
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		sAttachmentSet = dataSet
		rowxAttachment = sAttachmentSet.xAttachment.NewxAttachmentRow()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		Try				
			' A maxRows of -1 means unpaged: the loop's row limit in executePrivate is never
			' matched, so every row is read.
			executePrivate(0, -1)
			l_rtnValue = 0

		Finally
			' Runs even when the query throws, so the DataStore is disposed on every path.
			Me.Cleanup() 'Release resources
		End Try
		return(l_rtnValue)
	End Function

	' Fills dataset with requested page of records and returns count of records filled	
	Public Overridable Overloads Function FillPage(ByVal dataSet As sAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAttachmentDataAdapter.FillPage
		Dim l_rtnValue As Integer
		
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		sAttachmentSet = dataSet
		rowxAttachment = sAttachmentSet.xAttachment.NewxAttachmentRow()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		Try				
			' startRow is the number of rows to skip and maxRows the page size, so startRow 0 with
			' maxRows 10 returns the first ten rows.
			executePrivate(startRow, maxRows)
			l_rtnValue = 0

		Finally
			Me.Cleanup() 'Release resources
		End Try
		return(l_rtnValue)
	End Function
	
	' *******  Method to return the record count *******
	Public Overridable Function GetRecordCount() As Integer Implements IsAttachmentDataAdapter.GetRecordCount

		Try			
			' Initialize is not called here, so the count uses whatever Transaction already holds.
			return(GetInternalRecordCount())

		Finally
			Me.Cleanup() 'Release resources
		End Try
	End Function ' GetRecordCount()
	
	' *******  Private method part of GetRecordCount()  *******
	Private Function GetInternalRecordCount() As Integer
		Dim scountbuf As String
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
	
		scountbuf = ""	

		' *******  FROM Clause  *******
		scmdbuf = "SELECT " + "COUNT(*) FROM ([xAttachment] T1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = T1.[AttachmentTypeID])" + scountbuf + "  "
		cmxAttachmentSelect1 = connDefault.GetCommand(scmdbuf, false)
		cmxAttachmentSelect1.ErrorMask = cmxAttachmentSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		xAttachmentSelect1 = cmxAttachmentSelect1.FetchData()
		' A DBNull count is read as zero.
		If (xAttachmentSelect1.IsDBNull(0)) Then
			m_RecordCount = 0
		Else
			m_RecordCount = xAttachmentSelect1.GetInt32(0)
		End If
		xAttachmentSelect1.Close()
		Return(m_RecordCount)
		
	End Function ' GetInternalRecordCount()


	'  *******  Method containing the base query implementation  *******	
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim nrowsRetrieved As Integer
		
		
		' *******  FROM Clause  *******
		' *******  JOIN Clause  *******
		' *******  SELECT statement  *******
		m_WhereString = filterString & "  "
		If (maxRows >= 0) Then		' paged query
			' startRow 0 needs no skipping, so a plain TOP maxRows is enough; maxRows 0 returns
			' nothing because the loop limit is met at once.
			If (startRow = 0) Then		' first page of records, use TOP construct
				scmdbuf = "SELECT " + "TOP " & maxRows.ToString() & "  TM1.[AttachmentID], TM1.[AttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID] FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & String.Concat(orderString) & ""
			Else		' Not the first page, use inner TOP and NOT IN constructs
				If (m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If	' build the WHERE separator specific to inner query
				' Example: 25 counted rows, startRow 20, maxRows 10 gives 25 < 30 but 25 >= 20, so
				' 5 rows remain. With startRow 30 the result is 0 and the method returns before
				' querying.
				Dim actualCount As Integer = GetInternalRecordCount()
				m_TopRowCount = IIf(actualCount >= startRow + maxRows, maxRows, IIf(actualCount >= startRow, actualCount - startRow, 0))
				If (m_TopRowCount = 0) Then		' requested page start after the last record
					' Returning here skips the Cleanup at the end of this method; the caller's
					' Finally still runs it.
					Exit Sub
				End If
				' Three nested selects page by AttachmentID. The innermost takes the first
				' startRow IDs in sort order, the middle takes the next maxRows IDs not among
				' them, and the outer fetches the full rows for those IDs, sorted again. Example:
				' startRow 20 with maxRows 10 returns rows 21 to 30 of the ordering.
				scmdbuf = "SELECT " + "TM1.[AttachmentID], TM1.[AttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID] FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID]) WHERE TM1.[AttachmentID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[AttachmentID]  FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & sWhereSep & "TM1.[AttachmentID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[AttachmentID]  FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & String.Concat(orderString) & ")" & String.Concat(orderString) & ")" & String.Concat(orderString) & ""
			End If
		Else		' not paged query
			scmdbuf = "SELECT " + "TM1.[AttachmentID], TM1.[AttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID] FROM ([xAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & String.Concat(orderString) & " "
		End If


		cmxAttachmentSelect2 = connDefault.GetCommand(scmdbuf, false)
		cmxAttachmentSelect2.ErrorMask = cmxAttachmentSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		xAttachmentSelect2 = cmxAttachmentSelect2.FetchData()

		nrowsRetrieved = 0
		' Columns are read before Read is called, so the reader is on the first result row when
		' the loop starts. The loop also stops once maxRows rows are taken, a count that -1 never
		' reaches.
		Do While ((cmxAttachmentSelect2.HasMoreRows) AndAlso (nrowsRetrieved <> maxRows))
			m_AttachmentID = dsDefault.Db.GetInt64(xAttachmentSelect2, 0, m__AttachmentIDIsNull)
			m_AttachmentFileName = dsDefault.Db.GetString(xAttachmentSelect2, 1, m__AttachmentFileNameIsNull)
			m_AttachmentTypeDescription = dsDefault.Db.GetString(xAttachmentSelect2, 2, m__AttachmentTypeDescriptionIsNull)
			m_AttachmentTypeID = dsDefault.Db.GetInt64(xAttachmentSelect2, 3, m__AttachmentTypeIDIsNull)

			' *******  Retrieve the remaining attributes  *******
			'  Assign un-stored attributes

			m_AttachmentTypeDescription = dsDefault.Db.GetString(xAttachmentSelect2, 2, m__AttachmentTypeDescriptionIsNull)


			'  For each xAttachment record, initialize a row object
			rowxAttachment = sAttachmentSet.xAttachment.NewxAttachmentRow()
			' IIf evaluates both branches, so the value is always read; the flag set by the read
			' above decides whether DBNull is stored instead.
			rowxAttachment("AttachmentID") = IIf(m__AttachmentIDIsNull, Convert.DBNull, m_AttachmentID)
			rowxAttachment("AttachmentFileName") = IIf(m__AttachmentFileNameIsNull, Convert.DBNull, m_AttachmentFileName)
			rowxAttachment("AttachmentTypeDescription") = IIf(m__AttachmentTypeDescriptionIsNull, Convert.DBNull, m_AttachmentTypeDescription)


			'  Add this row into the result set table
			AddRowXattachment()
			nrowsRetrieved += 1
			' Read advances to the next row, and its result decides whether the loop continues.
			cmxAttachmentSelect2.HasMoreRows = xAttachmentSelect2.Read()
		Loop
		xAttachmentSelect2.Close()
		' *******  Cleanup *******
		Me.Cleanup()
		
	End Sub

	'  *******  Private Method to release resources *******
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	'  *******  Private methods to add a row to its result set table  *******
	Private Sub AddRowXattachment()
		' AcceptChanges marks the new row Unchanged, so loaded rows do not appear as pending
		' inserts in GetChanges.
		sAttachmentSet.xAttachment.AddxAttachmentRow(rowxAttachment)
		rowxAttachment.AcceptChanges()
	End Sub

	'  **************************************************************
	'  Public Filter property - if given a value, uses that value as a 
	'  filter condition on the query
	'  **************************************************************
	Public Property Filter() As String Implements IsAttachmentDataAdapter.Filter
	Get
		Filter = filterCondition
	End Get
	Set(ByVal Value As String)
		filterCondition = Value
		' executePrivate pastes filterString straight after the FROM clause, so the text produced
		' here becomes part of the SQL.
		filterString = QueryHelper.GetFilterString(filterCondition)
		filterStringCond = QueryHelper.AddFilterString(filterCondition)
	End Set
	End Property
	
    ' *******  Initialize arrays for  the Order property *******
	Private Sub Init_order_Xattachment()
		Order = New ArrayList
	End Sub

	'  **************************************************************
	'  Public OrderAttribute class - used to specify attributes and sort
	'  order for the Order property
	'  **************************************************************
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' The SQL column text is looked up once, at construction, by the enum's numeric value,
			' so a value outside 0 to 2 throws here.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	'  ******************************************************************
	'  attributeNames array contains T-SQL names for each attribute
	'  ******************************************************************
	Private Shared attributeNames() As String = New String() {"TM1.[AttachmentID]", "TM1.[AttachmentFileName]", "T2.[AttachmentTypeDescription]"}

	' *******  Enumeration containing all attributes  *******
	Public Enum Attribute
		''' <summary>
		''' Each value is an index into attributeNames, so the enum and that array must stay in the
		''' same order.
		''' </summary>
		AttachmentID = 0
		AttachmentFileName = 1
		AttachmentTypeDescription = 2
	End Enum
	
	'  ******************************************************************
	'  Access member for attribute name enumerated type
	'  ******************************************************************
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		GetAttributeName = attributeNames(attribute)
	End Function
	
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		' *******  Initialize buffers  *******
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0

		' *******  Initialize properties  *******
		m__AttachmentIDIsNull = False
		' Resetting these values on every fill keeps values from an earlier run out of the new
		' one.
		m_AttachmentID = 0
		m__AttachmentFileNameIsNull = False
		m_AttachmentFileName = ""
		m__AttachmentTypeDescriptionIsNull = False
		m_AttachmentTypeDescription = ""
		m__AttachmentTypeIDIsNull = False
		m_AttachmentTypeID = 0

		' An explicitly set transaction is kept. Otherwise the one stored in the thread's named
		' data slot is used, which may itself be Nothing.
		If Transaction Is Nothing Then
			Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub

End Class
