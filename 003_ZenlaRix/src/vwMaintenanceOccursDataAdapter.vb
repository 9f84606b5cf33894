' Reads rows of the eaMaintenanceOccurs table whose description contains a search text into the
' typed vwMaintenanceOccursDataSet, either all at once or as one page, and counts the matching
' rows. The public Fill, FillPage and GetRecordCount overloads store the search text as a fill
' parameter and open a connection through the DataStore built in the constructor. They then hand
' off to executePrivate, which builds the SQL from the Filter and Order state and copies each
' result row into the dataset. All methods share the scratch fields, so Initialize runs before
' each fill and Cleanup releases the DataStore afterwards. Writing changes back is not supported.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Reflection

Public Class vwMaintenanceOccursDataAdapter
	Implements System.Data.IDataAdapter
	Implements IvwMaintenanceOccursDataAdapter
	''' <summary>
	''' Target dataset of the current fill; executePrivate builds rows from its table and
	''' AddRowEamaintenanceoccurs adds them to it.
	''' </summary>
	Private vwMaintenanceOccursSet As vwMaintenanceOccursDataSet
	''' <summary>
	''' Transaction handed to GetReadWriteConnection; when it is Nothing, Initialize takes one from
	''' the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	#Region " Private class variables "
	Private filterCondition As String
	Private filterString As String 
	Private filterStringCond As String 
	Private orderString As String 
	Private reverseOrderString As String 
	Private orderArray As ArrayList
	''' <summary>
	''' Single-element array holding the strDescription parameter; GetFillParameters creates it on
	''' first use, and the overloads without a search text read their value back from it.
	''' </summary>
	Private fillDataParameters As System.Data.Common.DbParameter()
	Private roweaMaintenanceOccurs As vwMaintenanceOccursDataSet.eaMaintenanceOccursRow
	Private m_RecordCount As Int32
	Private m_TopRowCount As Int32
	''' <summary>
	''' Column buffers for the row being read; each has an IsNull flag below that decides whether
	''' DBNull or the buffered value goes into the dataset row.
	''' </summary>
	Private m_MaintenanceOccursNoOfDays As Int32
	Private m_MaintenanceOccursNoOfMonths As Int32
	Private m_MaintenanceOccursDayOfTheWeek As Int32
	Private m_MaintenanceOccursNoOfWeeks As Int32
	Private m_MaintenanceOccursID As Int64
	Private scmdbuf As String 
	Private m_WhereString As String 
	Private sWhereSep As String 
	Private m__MaintenanceOccursIDIsNull As Boolean 
	Private m__MaintenanceOccursDescriptionIsNull As Boolean 
	Private m__MaintenanceOccursNoOfDaysIsNull As Boolean 
	Private m__MaintenanceOccursNoOfMonthsIsNull As Boolean 
	Private m__MaintenanceOccursDayOfTheWeekIsNull As Boolean 
	Private m__MaintenanceOccursNoOfWeeksIsNull As Boolean 
	''' <summary>
	''' Search text of the current fill, read by executePrivate and by the paging count.
	''' </summary>
	Private AV8strDesc As String 
	Private lV8strDesc As String 
	Private m_MaintenanceOccursDescription As String 
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmeaMaintenanceOccursSelect1 as Deklarit.Data.ReadWriteCommand
	Private eaMaintenanceOccursSelect1 As System.Data.IDataReader
	Private cmeaMaintenanceOccursSelect2 as Deklarit.Data.ReadWriteCommand
	Private eaMaintenanceOccursSelect2 As System.Data.IDataReader
	#End Region

	''' <summary>
	''' The DataStore is made once per adapter; Order starts empty, so both order strings start as
	''' "".
	''' </summary>
	Public Sub New()
		dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		init_order_Eamaintenanceoccurs()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	Public Property Order() As ArrayList
		Get
			Order = orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property
	''' <summary>
	''' Builds the ORDER BY clause from Order, and with AscendingOrder False flips each item's
	''' direction to give reverseOrderString. For ID ascending then Description descending, True
	''' gives " ORDER BY  TM1.[MaintenanceOccursID],  TM1.[MaintenanceOccursDescription] DESC" and
	''' False gives " ORDER BY  TM1.[MaintenanceOccursID] DESC,
	''' TM1.[MaintenanceOccursDescription]"; an empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString (ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sOrderSeparator As String = ""
		Dim ourOrder As OrderAttribute
		Dim objectEnum As System.Collections.IEnumerator

		If (ListOrder.Count > 0 ) Then
			sOrderSeparator = " ORDER BY "
		End If

		
		objectEnum = ListOrder.GetEnumerator()
		Do While objectEnum.MoveNext()
			ourOrder = objectEnum.Current
			If (ourOrder.OrderAttributeAscending = AscendingOrder) Then
				orderString = orderString & sOrderSeparator & " " & ourOrder.OrderAttributeString
			Else
				orderString = orderString & sOrderSeparator & " " & ourOrder.OrderAttributeString & " DESC"
			End If

			' Items after the first are joined with commas instead of repeating ORDER BY.
			sOrderSeparator = ", "
		Loop

		GetOrderString = orderString
	End Function

	''' <summary>
	''' Always Passthrough; the setter discards the value.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			MissingMappingAction = MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)

		End Set
	End Property
	''' <summary>
	''' Always Ignore; the setter discards the value.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			MissingSchemaAction = MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)

		End Set
	End Property
	''' <summary>
	''' A new empty collection on each call, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Returns the tables the dataset already has without querying the database; a dataset with no
	''' tables gives an upper bound of -1 and so an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
			Dim dataTables(dataSet.Tables.Count - 1) As DataTable

			dataSet.Tables.CopyTo(dataTables, 0)
			FillSchema = dataTables
	End Function
	
	''' <summary>
	''' Always throws, so callers cannot save through this adapter.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New System.InvalidOperationException
	End Function

	''' <summary>
	''' Created once and then reused, so the value set by SetFillParameters survives between calls.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing) Then
			Dim param As System.Data.Common.DbParameter
			param = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
			param.ParameterName = "strDescription"
			param.DbType = DbType.String
			fillDataParameters = New System.Data.Common.DbParameter() {param}
		End If

		Return fillDataParameters
	End Function

	''' <summary>
	''' Makes sure the parameter array exists, then records the search text so the overloads without
	''' a search text can reuse it.
	''' </summary>
	Private Sub SetFillParameters(ByVal strDescription As String)

		If (fillDataParameters Is Nothing) Then
			Me.GetFillParameters()
		End If
		fillDataParameters(0).Value = strDescription 
	End Sub
	''' <summary>
	''' Initialize clears AV8strDesc, so the search text has to be stored after it. The order
	''' strings are rebuilt so that changes made to Order after construction take effect. maxRows -1
	''' means no TOP and no row limit. The return value is always 0, not the row count.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal strDescription As String) As Integer Implements IvwMaintenanceOccursDataAdapter.Fill
		Initialize()

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		vwMaintenanceOccursSet = dataSet
		SetFillParameters(strDescription)

		AV8strDesc = strDescription 
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		Try
			executePrivate(0, -1)
		Finally
			Cleanup
		End Try

		Fill = 0
	End Function
	''' <summary>
	''' Same sequence as Fill, but startRow is the number of matching rows to skip and maxRows is
	''' the page size.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal strDescription As String, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwMaintenanceOccursDataAdapter.FillPage
		Initialize()

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		vwMaintenanceOccursSet = dataSet
		SetFillParameters(strDescription)

		AV8strDesc = strDescription 
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)

		Try
			executePrivate(startRow, maxRows)
		Finally
			Cleanup
		End Try

		FillPage = 0
	End Function

	''' <summary>
	''' Counts matches without touching any dataset; Cleanup runs even when the count query throws.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal strDescription As String) As Integer Implements IvwMaintenanceOccursDataAdapter.GetRecordCount
		Try
			SetFillParameters(strDescription)
			GetRecordCount = GetInternalRecordCount(strDescription)
		Finally
			Cleanup
		End Try
	End Function

	''' <summary>
	''' Runs SELECT COUNT(*) with the same description test as the fill queries; executePrivate also
	''' calls it to size a page.
	''' </summary>
	Private Function GetInternalRecordCount(ByVal strDescription As String) As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Dim sWhereString As String 
		sWhereString = " WHERE [MaintenanceOccursDescription] like '%' + @strDescription + '%'"

		scmdbuf = "SELECT COUNT(*) FROM [eaMaintenanceOccurs]" + sWhereString + "  "
		cmeaMaintenanceOccursSelect1 = connDefault.GetCommand(scmdbuf, False)
		' The parameter is added only when the command has none, so a command returned with its
		' parameter in place does not get a second one.
		If cmeaMaintenanceOccursSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaMaintenanceOccursSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
		End If
		' "Pump " is trimmed to "Pump" and padded with % to 50 characters; trailing % in a LIKE
		' pattern also matches empty text, so rows containing "Pump" still match.
		lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(strDescription), 50, "%")
		cmeaMaintenanceOccursSelect1.SetParameter(0, lV8strDesc )
		cmeaMaintenanceOccursSelect1.ErrorMask = cmeaMaintenanceOccursSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		eaMaintenanceOccursSelect1 = cmeaMaintenanceOccursSelect1.FetchData()
		' A NULL count is read as 0.
		If (eaMaintenanceOccursSelect1.IsDBNull(0)) Then
			m_RecordCount = 0
		Else
			m_RecordCount = eaMaintenanceOccursSelect1.GetInt32(0) 
		End If
		eaMaintenanceOccursSelect1.Close()

		GetInternalRecordCount = m_RecordCount
	End Function
	''' <summary>
	''' A typed dataset goes straight to the typed overload. Any other dataset is filled through a
	''' temporary typed set whose contents are merged into the caller's.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwMaintenanceOccursDataAdapter.Fill 
		vwMaintenanceOccursSet = TryCast (dataSet, vwMaintenanceOccursDataSet)

		If Not (vwMaintenanceOccursSet Is Nothing) Then
			Fill = Me.Fill(vwMaintenanceOccursSet)
		Else
			vwMaintenanceOccursSet = New vwMaintenanceOccursDataSet
			Me.Fill(vwMaintenanceOccursSet)
			dataSet.Merge(vwMaintenanceOccursSet)

			Fill = 0
		End If
	End Function
	''' <summary>
	''' Same dispatch as Fill(DataSet), carrying the paging arguments through.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwMaintenanceOccursDataAdapter.FillPage
		vwMaintenanceOccursSet = TryCast (dataSet, vwMaintenanceOccursDataSet)

		If Not (vwMaintenanceOccursSet Is Nothing) Then
			FillPage = Me.FillPage(vwMaintenanceOccursSet, startRow, maxRows)
		Else
			vwMaintenanceOccursSet = New vwMaintenanceOccursDataSet
			Me.FillPage(vwMaintenanceOccursSet, startRow, maxRows)
			dataSet.Merge(vwMaintenanceOccursSet)

			FillPage = 0
		End If
	End Function

	''' <summary>
	''' Reuses the search text from fillDataParameters. That array exists only after a call that
	''' took a search text, or after GetFillParameters; without it, an ArgumentException is thrown.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwMaintenanceOccursDataSet) As Integer Implements IvwMaintenanceOccursDataAdapter.Fill
		If Not (Me.fillDataParameters Is Nothing) Then
			Me.Fill(dataSet, Me.fillDataParameters(0).Value.ToString)
		Else
			Throw New System.ArgumentException
		End If

		Fill = 0
	End Function
	Public Overridable Function FillPage(ByVal dataSet As vwMaintenanceOccursDataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwMaintenanceOccursDataAdapter.FillPage
		If Not (Me.fillDataParameters Is Nothing) Then
			Me.FillPage(dataSet, Me.fillDataParameters(0).Value.ToString, startRow, maxRows)
		Else
			Throw New System.ArgumentException
		End If

		FillPage = 0
	End Function


	''' <summary>
	''' Chooses one of three query shapes. maxRows &lt; 0 reads every match, startRow 0 uses TOP
	''' maxRows, and any other start uses nested ID subqueries.
	''' </summary>
	Public Sub executePrivate (ByVal startRow As Int32, ByVal maxRows As Int32)

		' filterString sits right after WHERE; if Filter was never set it is Nothing, which
		' concatenates as empty text.
		m_WhereString = " WHERE " + filterString + "  TM1.[MaintenanceOccursDescription] like '%' + @strDescription + '%'"
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = ( "SELECT TOP " + maxRows.ToString() + "  TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks] FROM [eaMaintenanceOccurs] TM1" + m_WhereString + orderString)
			Else
				' m_WhereString always begins with " WHERE ", so it never equals "" and the
				' separator is always " AND ".
				If (m_WhereString.TrimEnd(" ".ToCharArray()) = "".TrimEnd(" ".ToCharArray())) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If

				' Local count of matches, used only to size the page. With 25 matches, startRow 20
				' and maxRows 10: 25 < 30 but 25 >= 20, giving 5. With startRow 30 it gives 0 and
				' the method exits with no query, leaving the page empty.
				Dim m_RecordCount As Integer = Me.GetInternalRecordCount(AV8strDesc)
				m_TopRowCount = IIf(m_RecordCount >= (startRow + maxRows) ,maxRows ,IIf(m_RecordCount >= startRow ,m_RecordCount - startRow,0))
				If (m_TopRowCount = 0) Then
					Exit Sub
				End If

				' The innermost query takes the IDs of the first startRow rows in orderString
				' order. The middle query takes the next maxRows IDs that are not among them. The
				' outer query fetches the columns for those IDs and applies the order again,
				' because IN keeps no order. With startRow 20 and maxRows 10, it skips 20 rows and
				' returns up to 10.
				scmdbuf = ( "SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks] FROM [eaMaintenanceOccurs] TM1" + " WHERE TM1.[MaintenanceOccursID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[MaintenanceOccursID] " + " FROM [eaMaintenanceOccurs] TM1" + m_WhereString + sWhereSep + "TM1.[MaintenanceOccursID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[MaintenanceOccursID] " + " FROM [eaMaintenanceOccurs] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString)

			End If
		Else
			scmdbuf = ( "SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks] FROM [eaMaintenanceOccurs] TM1" + m_WhereString + orderString + " ")
		End If
		cmeaMaintenanceOccursSelect2 = connDefault.GetCommand(scmdbuf, False)
		If cmeaMaintenanceOccursSelect2.IDbCommand.Parameters.Count = 0 Then
			cmeaMaintenanceOccursSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
		End If
		' Uses AV8strDesc rather than a parameter, so Fill or FillPage must have set it first.
		lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(AV8strDesc), 50, "%")
		cmeaMaintenanceOccursSelect2.SetParameter(0, lV8strDesc )
		cmeaMaintenanceOccursSelect2.ErrorMask = cmeaMaintenanceOccursSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		eaMaintenanceOccursSelect2 = cmeaMaintenanceOccursSelect2.FetchData()
		' rowCount stops the loop at maxRows; with maxRows -1 it never matches, so every row is
		' read.
		Dim rowCount As Integer = 0
		' The loop body reads the current row before calling Read, so it relies on FetchData
		' having already placed the reader on the first row and set HasMoreRows.
		Do While (cmeaMaintenanceOccursSelect2.HasMoreRows) AndAlso rowCount <> maxRows
			' Each Db getter sets the matching IsNull flag through its last argument; the IIf
			' calls below use those flags to store DBNull.
			m_MaintenanceOccursID = dsDefault.Db.GetInt64(eaMaintenanceOccursSelect2, 0, m__MaintenanceOccursIDIsNull)
			m_MaintenanceOccursDescription = dsDefault.Db.GetString(eaMaintenanceOccursSelect2, 1, m__MaintenanceOccursDescriptionIsNull)
			m_MaintenanceOccursNoOfDays = dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2, 2, m__MaintenanceOccursNoOfDaysIsNull)
			m_MaintenanceOccursNoOfMonths = dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2, 3, m__MaintenanceOccursNoOfMonthsIsNull)
			m_MaintenanceOccursDayOfTheWeek = dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2, 4, m__MaintenanceOccursDayOfTheWeekIsNull)
			m_MaintenanceOccursNoOfWeeks = dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2, 5, m__MaintenanceOccursNoOfWeeksIsNull)
			' The new row belongs to the table but is not in it until AddRowEamaintenanceoccurs
			' runs.
			roweaMaintenanceOccurs = vwMaintenanceOccursSet.eaMaintenanceOccurs.NeweaMaintenanceOccursRow()
			roweaMaintenanceOccurs("MaintenanceOccursID") = IIf(m__MaintenanceOccursIDIsNull, System.Convert.DBNull, m_MaintenanceOccursID)
			roweaMaintenanceOccurs("MaintenanceOccursDescription") = IIf(m__MaintenanceOccursDescriptionIsNull, System.Convert.DBNull, m_MaintenanceOccursDescription)
			roweaMaintenanceOccurs("MaintenanceOccursNoOfDays") = IIf(m__MaintenanceOccursNoOfDaysIsNull, System.Convert.DBNull, m_MaintenanceOccursNoOfDays)
			roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths") = IIf(m__MaintenanceOccursNoOfMonthsIsNull, System.Convert.DBNull, m_MaintenanceOccursNoOfMonths)
			roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek") = IIf(m__MaintenanceOccursDayOfTheWeekIsNull, System.Convert.DBNull, m_MaintenanceOccursDayOfTheWeek)
			roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks") = IIf(m__MaintenanceOccursNoOfWeeksIsNull, System.Convert.DBNull, m_MaintenanceOccursNoOfWeeks)
			AddRowEamaintenanceoccurs ()
			rowCount += 1
			
			cmeaMaintenanceOccursSelect2.HasMoreRows = eaMaintenanceOccursSelect2.Read()
		Loop
		eaMaintenanceOccursSelect2.Close()
		' Fill and FillPage also call Cleanup in their Finally blocks, so the DataStore is
		' released even when this method throws or exits early.
		Cleanup
	End Sub
	Protected Sub Cleanup()
		dsDefault.Dispose
	End Sub

	Private Sub AddRowEamaintenanceoccurs ()
		' AcceptChanges leaves the added row Unchanged, so the dataset does not report it as a
		' pending insert.
		vwMaintenanceOccursSet.eaMaintenanceOccurs.AddeaMaintenanceOccursRow(roweaMaintenanceOccurs)
		roweaMaintenanceOccurs.AcceptChanges()
	End Sub

	''' <summary>
	''' The setter stores the raw condition and keeps what QueryHelper.AddFilterString returns in
	''' filterString. executePrivate splices that text directly after " WHERE ".
	''' </summary>
	Public Property Filter() As String Implements IvwMaintenanceOccursDataAdapter.Filter
		Get
			filter = filterCondition
		End Get
		Set(Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	''' <summary>
	''' A fresh empty list, so a new adapter has no ORDER BY.
	''' </summary>
	Private Sub init_order_Eamaintenanceoccurs()
		Me.Order = new ArrayList()
	End Sub

	''' <summary>
	''' The value order must match attributeNames, because GetAttributeName indexes the array by
	''' enum value.
	''' </summary>
	Public Enum Attribute
		MaintenanceOccursID
		MaintenanceOccursDescription
		MaintenanceOccursNoOfDays
		MaintenanceOccursNoOfMonths
		MaintenanceOccursDayOfTheWeek
		MaintenanceOccursNoOfWeeks
	End Enum

	Public Shared Function GetAttributeName (ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Private Shared attributeNames As String() = {"TM1.[MaintenanceOccursID]", "TM1.[MaintenanceOccursDescription]", "TM1.[MaintenanceOccursNoOfDays]", "TM1.[MaintenanceOccursNoOfMonths]", "TM1.[MaintenanceOccursDayOfTheWeek]", "TM1.[MaintenanceOccursNoOfWeeks]"}

	''' <summary>
	''' One ORDER BY item for the Order list; the column text is looked up once, when the item is
	''' constructed.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			OrderAttributeName = attributeName
			OrderAttributeAscending = ascending
			OrderAttributeString = vwMaintenanceOccursDataAdapter.GetAttributeName (OrderAttributeName)
		End Sub 'New
		Public Sub New(ByVal attributeName As Attribute)
			OrderAttributeName = attributeName
			OrderAttributeAscending = True
			OrderAttributeString = vwMaintenanceOccursDataAdapter.GetAttributeName (OrderAttributeName)
		End Sub 'New
	End Class

	#Region " Special SPs functions "
	''' <summary>
	''' Resets every scratch field left by a previous call. If no transaction was set, takes one
	''' from the thread slot named by DeklaritTransaction.TransactionSlotName, so fills run inside a
	''' transaction the thread already started.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		AV8strDesc = ""
		scmdbuf = ""
		m_WhereString = ""
		lV8strDesc = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0
		m__MaintenanceOccursIDIsNull = False 
		m_MaintenanceOccursID = 0 
		m__MaintenanceOccursDescriptionIsNull = False 
		m_MaintenanceOccursDescription = "" 
		m__MaintenanceOccursNoOfDaysIsNull = False 
		m_MaintenanceOccursNoOfDays = 0 
		m__MaintenanceOccursNoOfMonthsIsNull = False 
		m_MaintenanceOccursNoOfMonths = 0 
		m__MaintenanceOccursDayOfTheWeekIsNull = False 
		m_MaintenanceOccursDayOfTheWeek = 0 
		m__MaintenanceOccursNoOfWeeksIsNull = False 
		m_MaintenanceOccursNoOfWeeks = 0 
		If Transaction Is Nothing Then
			Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub

	#End Region
End Class
