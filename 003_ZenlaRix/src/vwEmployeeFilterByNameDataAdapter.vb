' Reads contacts of company 1 whose first and last names contain the given text from the xContacts
' table into the typed vwEmployeeFilterByNameDataSet. It can load all matching rows or one page of
' them, and it can also just count the matches. Each Fill or FillPage call runs Initialize, takes
' a connection, stores the name arguments in both the fill parameters and fields, and rebuilds the
' ORDER BY text from Order. Then executePrivate builds the SQL, reads the rows and appends them,
' and Cleanup disposes the data store. The untyped IDataAdapter overloads reuse the values last
' stored in the fill parameters, and Update throws, so the adapter only reads.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit.Utils.StringUtil
Imports Deklarit.Utils.ResourceManager
Imports System.Resources
Imports System.Threading
Imports System.Reflection
Imports Deklarit.Data

Public Class vwEmployeeFilterByNameDataAdapter
	Implements IDataAdapter, IvwEmployeeFilterByNameDataAdapter
	''' <summary>
	''' Target set for the current fill; executePrivate and AddRowXcontacts append rows to its
	''' xContacts table.
	''' </summary>
	Private vwEmployeeFilterByNameSet As vwEmployeeFilterByNameDataSet
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Transaction for the current Fill or FillPage call only, chosen in Initialize: the
	''' Transaction property if it is set, otherwise the one in the thread slot.
	''' </summary>
	Private fillTransaction As IDbTransaction
	Private filterCondition As String
	''' <summary>
	''' SQL fragment built from Filter and placed right after WHERE in executePrivate; when no
	''' filter was set it is Nothing, which concatenates as an empty string.
	''' </summary>
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	''' <summary>
	''' Created on first use by GetFillParameters; it holds the last first and last names passed,
	''' which the overloads without name arguments reuse.
	''' </summary>
	Private fillDataParameters As Common.DbParameter()

	Private rowxContacts As vwEmployeeFilterByNameDataSet.xContactsRow

	Private m_RecordCount As Integer

	Private m_ContactID As Long
	Private m_CompanyID As Long
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String
	Private m__ContactIDIsNull As Boolean = False
	Private m__ContactFirstNameIsNull As Boolean = False
	Private m__ContactLastNameIsNull As Boolean = False
	Private m__CompanyIDIsNull As Boolean = False

	Private AV8strFirs As String
	Private AV9strLast As String

	''' <summary>
	''' Name arguments with trailing spaces trimmed and % padded on the right up to 50 characters;
	''' these values are bound to the SQL parameters.
	''' </summary>
	Private lV8strFirs As String
	Private lV9strLast As String

	Private m_ContactFirstName As String
	Private m_ContactLastName As String
	''' <summary>
	''' SQL Server data store created once per adapter instance; every connection and command used
	''' by the queries comes from it.
	''' </summary>
	Private dsDefault As New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	Private m_ResourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager
	Private connDefault As ReadWriteConnection
	Private cmxContactsSelect1 As ReadWriteCommand
	Private xContactsSelect1 As IDataReader
	Private cmxContactsSelect2 As ReadWriteCommand
	Private xContactsSelect2 As IDataReader

	''' <summary>
	''' Installs the default order, CompanyID ascending, and computes both order strings; Fill and
	''' FillPage compute them again, so changes to Order made before a call take effect.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Init_order_Xcontacts()

			orderString = GetOrderString(Me.Order, True)

		reverseOrderString = GetOrderString(Me.Order, False)

	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property


	#Region "Order"
	''' <summary>
	''' Joins the attributes in ListOrder into an ORDER BY clause, adding DESC to any attribute
	''' whose ascending flag differs from AscendingOrder. With the default list, True gives " ORDER
	''' BY  TM1.[CompanyID]" and False gives the same text followed by " DESC". An empty list gives
	''' an empty string.
	''' </summary>
	Public  Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

		Dim Attribute As vwEmployeeFilterByNameDataAdapter.OrderAttribute
		Dim orderString As String = ""
		Dim comma As String = ""
		If ListOrder.Count > 0 Then
			comma = " ORDER BY "
		End If
		For Each Attribute In ListOrder
			If Attribute.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & comma & " " & Attribute.OrderAttributeString
			Else
				orderString = orderString & comma & " " & Attribute.OrderAttributeString & " DESC"
			End If
			comma = ", "
		Next
		Return orderString
	End Function


	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	#End Region

	#Region "IDataAdapter"

	''' <summary>
	''' Always reports Passthrough and discards any assigned value; MissingSchemaAction does the
	''' same with Ignore.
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
	''' Returns a new, empty collection on each read, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New Data.Common.DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Reads no schema from the database; it returns the tables already in dataSet, in their
	''' current order.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function


	''' <summary>
	''' Throws on every call, since the adapter only reads.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException
	End Function

	''' <summary>
	''' Creates the two SqlClient parameters on the first call, strFirstName at index 0 and
	''' strLastName at index 1, and returns the same array afterwards. SetFillParameters and the
	''' fills without name arguments rely on that index order.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim factory As Common.DbProviderFactory = Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim param1 As Common.DbParameter = factory.CreateParameter
			param1.ParameterName = "strFirstName"
			param1.DbType = DbType.String
			Dim param2 As Common.DbParameter = factory.CreateParameter
			param2.ParameterName = "strLastName"
			param2.DbType = DbType.String
			fillDataParameters = New Common.DbParameter() {param1, param2}
		End If
		Return fillDataParameters
	End Function
	Private Sub SetFillParameters(ByVal strFirstName As String, ByVal strLastName As String)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = strFirstName
		fillDataParameters(1).Value = strLastName
	End Sub


	''' <summary>
	''' Runs the unpaged query with maxRows -1 and returns the number of rows added to dataSet;
	''' Cleanup runs even if the query throws.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal strFirstName As String, ByVal strLastName As String) As Integer Implements IvwEmployeeFilterByNameDataAdapter.Fill
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(fillTransaction)
		vwEmployeeFilterByNameSet = dataSet
		SetFillParameters(strFirstName, strLastName)
		AV8strFirs = strFirstName ' Move parms to local vars
		AV9strLast = strLastName ' Move parms to local vars

		orderString = GetOrderString(Me.Order, True)

		reverseOrderString = GetOrderString(Me.Order, False)

		Try
			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try
		Return m_RecordCount
	End Function


	''' <summary>
	''' Follows the same steps as Fill but passes startRow and maxRows to executePrivate; it returns
	''' 0, not the number of rows read.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwEmployeeFilterByNameDataAdapter.FillPage
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(fillTransaction)
		vwEmployeeFilterByNameSet = dataSet
		SetFillParameters(strFirstName, strLastName)
		AV8strFirs = strFirstName ' Move parms to local vars
		AV9strLast = strLastName ' Move parms to local vars

		orderString = GetOrderString(Me.Order, True)

		reverseOrderString = GetOrderString(Me.Order, False)

		Try
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts matches without reading any rows. It does not run Initialize, and it stores the
	''' arguments in the fill parameters, so a later Fill without name arguments uses them.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal strFirstName As String, ByVal strLastName As String) As Integer Implements IvwEmployeeFilterByNameDataAdapter.GetRecordCount
		Try
			SetFillParameters(strFirstName, strLastName)
			Return GetInternalRecordCount(strFirstName, strLastName)
		Finally
			Cleanup()
		End Try
	End Function
	Private Function GetInternalRecordCount(ByVal strFirstName As String, ByVal strLastName As String) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Uses the same fixed conditions as executePrivate but without the Filter fragment or an
		' ORDER BY, so the count does not reflect Filter.
		Dim m_WhereStringLocal As String = " WHERE ([CompanyID] = 1) AND ([ContactFirstName] like '%' + @strFirstName + '%') AND ([ContactLastName] like '%' + @strLastName + '%')"
		scmdbuf = "SELECT COUNT(*)" + " FROM [xContacts]" & m_WhereStringLocal & "  "
		cmxContactsSelect1 = connDefault.GetCommand(scmdbuf, False)
		If cmxContactsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", Data.DbType.String, 50))
			cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", Data.DbType.String, 50))
		End If
		' Trailing spaces are trimmed, then % is padded on the right up to 50 characters. In a
		' LIKE pattern the trailing % signs match anything, so "Ann" still matches any name
		' containing Ann, and an empty argument matches every non-null name.
		lV8strFirs = PadRight(Deklarit.Utils.StringUtil.RTrim(strFirstName), 50, "%")
		lV9strLast = PadRight(Deklarit.Utils.StringUtil.RTrim(strLastName), 50, "%")
		cmxContactsSelect1.SetParameter(0, lV8strFirs)
		cmxContactsSelect1.SetParameter(1, lV9strLast)
		cmxContactsSelect1.ErrorMask = cmxContactsSelect1.ErrorMask Or ErrorMask.IgnoreMultipleRowsError
		xContactsSelect1 = cmxContactsSelect1.FetchData()
		' A NULL in the first column is taken as a count of zero.
		If xContactsSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = xContactsSelect1.GetInt32(0)
		End If
		xContactsSelect1.Close()
		Return m_RecordCount
	End Function

	''' <summary>
	''' A typed set is filled directly; any other DataSet is filled through a new typed set whose
	''' rows are then merged in. Both routes use the parameter values stored by an earlier call.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
		vwEmployeeFilterByNameSet = TryCast(dataSet, vwEmployeeFilterByNameDataSet)
		If Not vwEmployeeFilterByNameSet Is Nothing Then
			Return Fill(vwEmployeeFilterByNameSet)
		Else
			If dataSet Is Nothing Then
				Throw New ArgumentNullException("dataSet")
			End If
			vwEmployeeFilterByNameSet = New vwEmployeeFilterByNameDataSet
			Dim rowsFilled As Integer = Fill(vwEmployeeFilterByNameSet)
			dataSet.Merge(vwEmployeeFilterByNameSet)
			Return rowsFilled
		End If
	End Function

	Private Function IvwEmployeeFilterByNameDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IvwEmployeeFilterByNameDataAdapter.Fill
		Return Fill(dataSet)
	End Function

	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwEmployeeFilterByNameDataAdapter.FillPage
		vwEmployeeFilterByNameSet = TryCast(dataSet, vwEmployeeFilterByNameDataSet)
		If Not vwEmployeeFilterByNameSet Is Nothing Then
			Return FillPage(vwEmployeeFilterByNameSet, startRow, maxRows)
		Else
			If dataSet Is Nothing Then
				Throw New ArgumentNullException("dataSet")
			End If
			vwEmployeeFilterByNameSet = New vwEmployeeFilterByNameDataSet
			FillPage(vwEmployeeFilterByNameSet, startRow, maxRows)
			dataSet.Merge(vwEmployeeFilterByNameSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Needs fill parameters from an earlier call or from GetFillParameters; otherwise it throws
	''' ArgumentException.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwEmployeeFilterByNameDataSet) As Integer Implements IvwEmployeeFilterByNameDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Return Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString())
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function

	Public Overridable Function FillPage(ByVal dataSet As vwEmployeeFilterByNameDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwEmployeeFilterByNameDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), startRow, maxRows)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function

	#End Region

	#Region "Execute 0"
	''' <summary>
	''' Builds one of three SELECT statements from startRow and maxRows and binds the padded name
	''' parameters. It then reads rows until the reader ends or maxRows rows have been added, and
	''' leaves that count in m_RecordCount.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE " & filterString & "  (" & "TM1.[CompanyID] = 1" & ") AND (" & "TM1.[ContactFirstName] like '%' + @strFirstName + '%'" & ") AND (" & "TM1.[ContactLastName] like '%' + @strLastName + '%'" & ")"
		' A maxRows of -1, as passed by Fill, selects every match; counter never equals -1, so the
		' loop below stops only at the end of the reader.
		If maxRows >= 0 Then
			If startRow = 0 Then
					' The first page is limited with TOP; for example, maxRows 10 gives SELECT TOP
					' 10, in the sequence given by Order.
					scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[ContactID], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID] " & " FROM [xContacts] TM1" & m_WhereString & orderString & ""
			Else
				If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If

					' Later pages number the rows with ROW_NUMBER over orderString and keep a
					' window of them: startRow 20 with maxRows 10 gives DK_PAGENUM BETWEEN 21 AND
					' 30. ROW_NUMBER requires an ORDER BY, so Order must not be empty on this
					' path.
					scmdbuf = " SELECT * FROM (" &
						" SELECT  TM1.[ContactID], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID]," &
                                  " ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM  " & " FROM [xContacts] TM1 " & m_WhereString & " ) AS DK_PAGE" &
						" WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

			End If
		Else
				scmdbuf = "SELECT TM1.[ContactID], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID]" & " FROM [xContacts] TM1" & m_WhereString & orderString & " "
		End If
		cmxContactsSelect2 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only when the command has none, so they are never added twice;
		' index 0 is the first name and index 1 the last name.
		If cmxContactsSelect2.IDbCommand.Parameters.Count = 0 Then
			cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", Data.DbType.String, 50))
			cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", Data.DbType.String, 50))
		End If
		lV8strFirs = PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strFirs), 50, "%")
		lV9strLast = PadRight(Deklarit.Utils.StringUtil.RTrim(AV9strLast), 50, "%")
		cmxContactsSelect2.SetParameter(0, lV8strFirs)
		cmxContactsSelect2.SetParameter(1, lV9strLast)
		cmxContactsSelect2.ErrorMask = cmxContactsSelect2.ErrorMask Or ErrorMask.IgnoreMultipleRowsError
		xContactsSelect2 = cmxContactsSelect2.FetchData()
		Dim counter As Integer = 0
		' The counter <> maxRows test ends a page after maxRows rows, even when the query returned
		' more.
		Do While cmxContactsSelect2.HasMoreRows AndAlso (counter <> maxRows)
			m_ContactID = dsDefault.Db.GetInt64(xContactsSelect2, 0, m__ContactIDIsNull)
			m_ContactFirstName = dsDefault.Db.GetString(xContactsSelect2, 1, m__ContactFirstNameIsNull)
			m_ContactLastName = dsDefault.Db.GetString(xContactsSelect2, 2, m__ContactLastNameIsNull)
			m_CompanyID = dsDefault.Db.GetInt64(xContactsSelect2, 3, m__CompanyIDIsNull)
			rowxContacts = vwEmployeeFilterByNameSet.xContacts.NewxContactsRow
			' The null flags set by the Db getters decide whether each column gets DBNull or the
			' value that was read.
			rowxContacts("ContactID") = IIf(m__ContactIDIsNull, DBNull.Value, m_ContactID)
			rowxContacts("ContactFirstName") = IIf(m__ContactFirstNameIsNull, DBNull.Value, m_ContactFirstName)
			rowxContacts("ContactLastName") = IIf(m__ContactLastNameIsNull, DBNull.Value, m_ContactLastName)
			AddRowXcontacts()
			counter += 1
			cmxContactsSelect2.HasMoreRows = xContactsSelect2.Read()
		Loop
		m_RecordCount = counter
		xContactsSelect2.Close()
		Cleanup()
	End Sub
	#End Region

	#Region "Cleanup on Execute"

	Protected Sub Cleanup()
		dsDefault.Dispose()

	End Sub
	#End Region

	#Region "AddRowToDataSet"
	''' <summary>
	''' AcceptChanges marks the appended row Unchanged, so the filled set does not report the loaded
	''' rows as pending inserts.
	''' </summary>
	Private Sub AddRowXcontacts()
		vwEmployeeFilterByNameSet.xContacts.AddxContactsRow(rowxContacts)
		rowxContacts.AcceptChanges()
	End Sub
	#End Region

	#Region "Filter"
	''' <summary>
	''' Setting Filter also rebuilds filterString through QueryHelper.AddFilterString; the getter
	''' returns the raw condition.
	''' </summary>
	Public Property Filter() As String Implements IvwEmployeeFilterByNameDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	#End Region

	#Region "Init_Order_Xcontacts"

	''' <summary>
	''' Sets the default sort order
	''' </summary>
	Private Sub Init_order_Xcontacts()
		Order = New ArrayList()
		Order.Add(New vwEmployeeFilterByNameDataAdapter.OrderAttribute(vwEmployeeFilterByNameDataAdapter.Attribute.CompanyID, True))
	End Sub
	#End Region

	#Region "Get name of Attribute"
	''' <summary>
	''' Maps an Attribute to its column text by enum position, so attributeNames must stay in the
	''' same order as the enum.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal [attribute] As vwEmployeeFilterByNameDataAdapter.Attribute) As String
		Return attributeNames([attribute])
	End Function
	#End Region

	Public Enum Attribute
		CompanyID
		ContactID
		ContactFirstName
		ContactLastName
	End Enum

	''' <summary>
	''' One entry of Order: the column, its direction, and the column text looked up at
	''' construction.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As vwEmployeeFilterByNameDataAdapter.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As vwEmployeeFilterByNameDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As vwEmployeeFilterByNameDataAdapter.Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class


    ''' <summary>
    ''' Indexed by Attribute value: CompanyID is 0, ContactID is 1, and so on.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[CompanyID]" _
    , "TM1.[ContactID]" _
    , "TM1.[ContactFirstName]" _
    , "TM1.[ContactLastName]" _
         }

	''' <summary>
	''' Resets the per-call fields so values from a previous fill do not carry into this one, then
	''' chooses fillTransaction.
	''' </summary>
	Private Sub Initialize()
		m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())
		AV8strFirs = "" ' Local Inout Variable Initialization
		AV9strLast = "" ' Local Inout Variable Initialization

		scmdbuf = "" ' Local Variable Initialization
		m_WhereString = "" ' Local Variable Initialization
		lV8strFirs = "" ' Local Variable Initialization
		lV9strLast = "" ' Local Variable Initialization
		m_RecordCount = 0
		sWhereSep = "" ' Local Variable Initialization
		m__ContactIDIsNull = False
		m_ContactID = 0 ' Local Variable Initialization
		m__ContactFirstNameIsNull = False
		m_ContactFirstName = "" ' Local Variable Initialization
		m__ContactLastNameIsNull = False
		m_ContactLastName = "" ' Local Variable Initialization
		m__CompanyIDIsNull = False
		m_CompanyID = 0 ' Local Variable Initialization
		' If no transaction was set, the one stored in the thread's DeklaritTransaction slot is
		' joined for this call only. A transaction set explicitly takes precedence.
		fillTransaction = Transaction
		If fillTransaction Is Nothing Then
			fillTransaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub
End Class
