' Reads rows of the xCompanies table that match a company code and name into a typed
' sCompaniesDataSet, acting as a read-only IDataAdapter. The Fill and FillPage overloads store the
' two search values as fill parameters, get a connection from the data store under the current
' transaction, and hand off to executePrivate. executePrivate builds the SELECT text, runs it and
' copies each row into the set. A page that does not start at row 0 first asks
' GetInternalRecordCount how many rows match. Order and Filter are read into the SQL on each fill,
' so they must be set before calling Fill, and Update always throws.
Option Strict Off
Option Explicit On
Imports System.Data.Common
Imports DeklaritLibrary

Public Class sCompaniesDataAdapter
	Implements IDataAdapter, IsCompaniesDataAdapter

	''' <summary>
	''' The set being filled; it is replaced on every Fill or FillPage, and AddRowXcompanies writes
	''' new rows into it.
	''' </summary>
	Private sCompaniesSet As sCompaniesDataSet
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' filterCondition keeps the text the caller gave to Filter, and filterString keeps the form
	''' placed in the WHERE clause before the code and name tests.
	''' </summary>
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	''' <summary>
	''' Created on first need by GetFillParameters. Index 0 holds the code and index 1 the name, so
	''' the overloads without code and name can reuse the last values.
	''' </summary>
	Private fillDataParameters() As DbParameter
	Private rowxCompanies As sCompaniesDataSet.xCompaniesRow
	Private m_RecordCount As Integer
	Private m_TopRowCount As Integer
	''' <summary>
	''' Values of the row being copied in executePrivate; the IsNull flags below are set by the same
	''' reads when the column is DB null.
	''' </summary>
	Private m_CompanyID As Long
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String
	Private m__CompanyIDIsNull As Boolean
	Private m__CompanyNameIsNull As Boolean
	Private m__CompanyCodeIsNull As Boolean
	''' <summary>
	''' Search values used by executePrivate and its paging count. Initialize resets them to "", so
	''' Fill and FillPage assign them only after calling Initialize.
	''' </summary>
	Private AV8strCode As String
	Private AV9strName As String
	Private m_CompanyName As String
	Private m_CompanyCode As String
	Private dsDefault As Deklarit.Data.DataStore
	Private resourceManager As Resources.ResourceManager
	Private resourceManagerTables As Resources.ResourceManager
	Private connDefault As Deklarit.Data.ReadWriteConnection
	Private cmxCompaniesSelect1 As Deklarit.Data.ReadWriteCommand
	Private xCompaniesSelect1 As IDataReader
	Private cmxCompaniesSelect2 As Deklarit.Data.ReadWriteCommand
	Private xCompaniesSelect2 As IDataReader

	''' <summary>
	''' One sort key in the Order list; OrderAttributeString is the SQL column text looked up from
	''' attributeNames by the enum value.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			' Set the values
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub

		''' <summary>
		''' Sorts ascending when no direction is given.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.New(orderAttributeName, True)
		End Sub
	End Class

	Public Enum Attribute
		CompanyID ' [Long]
	End Enum
	''' <summary>
	''' Indexed by the Attribute value, so it needs one entry per enum member in the same order, or
	''' OrderAttribute and GetAttributeName index past its end.
	''' </summary>
	Private Shared attributeNames() As String = New String() {"TM1.[CompanyID]"}

	Public Sub New()
		' Connection details come from Configuration, and the slot name links the store to the
		' transaction kept in the thread's named data slot.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Xcompanies()

		' Order was just set to an empty list, so both strings start as "".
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
	''' Joins the keys into an ORDER BY clause. For one ascending CompanyID key, True gives " ORDER
	''' BY  TM1.[CompanyID]" and False adds " DESC". An empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim separatorString As String = ""
		If ListOrder.Count > 0 Then
			separatorString = " ORDER BY "
		End If
		Dim orderAttribute As OrderAttribute
		For Each orderAttribute In ListOrder
			If orderAttribute.OrderAttributeAscending = AscendingOrder Then
				orderString &= separatorString + " " + orderAttribute.OrderAttributeString
			Else
				orderString &= separatorString + " " + orderAttribute.OrderAttributeString + " DESC"
			End If
			' Every key after the first is joined with a comma instead of the ORDER BY keyword.
			separatorString = ", "
		Next orderAttribute
		Return orderString
	End Function

	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			' Mapping and schema settings are fixed, and their setters discard the value given.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on each call, so mappings added to it are not
			' kept.
			Return New DataTableMappingCollection()
		End Get
	End Property

	Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		' The schema comes from the tables already in the typed set; nothing is read from the
		' database, and schemaType does not change the result.
		Dim columnList(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(columnList, 0)
		Return columnList
	End Function

	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
		Throw (New InvalidOperationException())
	End Function


	Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		' Built once with the provider factory. Later calls return the same array with whatever
		' values were last stored.
		If fillDataParameters Is Nothing Then
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim param0 As DbParameter = factory.CreateParameter()
			param0.ParameterName = "strCode"
			param0.DbType = DbType.String
			Dim param1 As DbParameter = factory.CreateParameter()
			param1.ParameterName = "strName"
			param1.DbType = DbType.String
			fillDataParameters = New DbParameter() {param0, param1}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Values are stored on every call, replacing any values stored before. Fill and FillPage
	''' without code and name read these stored values.
	''' </summary>
	Private Sub SetFillParameters(ByVal strCode As String, ByVal strName As String)
		' Makes sure the array exists before the two values are written into it.
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = strCode
		fillDataParameters(1).Value = strName
	End Sub

	Public Overridable Overloads Function Fill(ByVal dataSet As sCompaniesDataSet, ByVal strCode As String, ByVal strName As String) As Integer Implements IsCompaniesDataAdapter.Fill
		' Initialize picks up a thread-slot transaction if none is set, and it must run before the
		' connection is requested with that transaction.
		Initialize()
		' Getting connection and transaction
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		sCompaniesSet = dataSet
		SetFillParameters(strCode, strName)

		AV8strCode = strCode
		AV9strName = strName

		' Rebuilt on each fill so changes made to Order since construction take effect.
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			' Start row 0 with maxRows -1 selects every matching row without TOP, and the read
			' loop never stops on the count.
			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	Public Overridable Overloads Function FillPage(ByVal dataSet As sCompaniesDataSet, ByVal strCode As String, ByVal strName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsCompaniesDataAdapter.FillPage
		Initialize()
		' Getting connection and transaction
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		sCompaniesSet = dataSet
		SetFillParameters(strCode, strName)

		AV8strCode = strCode
		AV9strName = strName

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	Public Overridable Overloads Function GetRecordCount(ByVal strCode As String, ByVal strName As String) As Integer Implements IsCompaniesDataAdapter.GetRecordCount
		Try
			SetFillParameters(strCode, strName)
			Return GetInternalRecordCount(strCode, strName)
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Counts rows with the same code and name tests. The result is also kept in m_RecordCount, and
	''' the reader is closed before returning.
	''' </summary>
	Private Overloads Function GetInternalRecordCount(ByVal strCode As String, ByVal strName As String) As Integer
		' Getting connection and transaction
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Dim sWhere As String
		sWhere = " WHERE ([CompanyCode] = @strCode) AND ([CompanyName] = @strName)"
		scmdbuf = "SELECT COUNT(*) FROM [xCompanies]" + sWhere + "  "
		cmxCompaniesSelect1 = connDefault.GetCommand(scmdbuf, False)
		' Parameters are added only when the command has none, so a command that already carries
		' them does not get a second pair.
		If cmxCompaniesSelect1.IDbCommand.Parameters.Count = 0 Then
			cmxCompaniesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCode", DbType.String, 50))
			cmxCompaniesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strName", DbType.String, 50))
		End If

		cmxCompaniesSelect1.SetParameter(0, strCode)
		cmxCompaniesSelect1.SetParameter(1, strName)

		' Set up error handling
		cmxCompaniesSelect1.ErrorMask = cmxCompaniesSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		' Using cmxCompaniesSelect1,Org = xCompanies
		xCompaniesSelect1 = cmxCompaniesSelect1.FetchData()

		' A DB null count is treated as 0.
		If xCompaniesSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = xCompaniesSelect1.GetInt32(0)
		End If


		xCompaniesSelect1.Close()
		Return m_RecordCount
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer

		' A typed set is filled directly. Any other DataSet gets a new typed set filled and merged
		' into it, so its existing tables and rows stay.
		sCompaniesSet = TryCast(dataSet, sCompaniesDataSet)
		If Not sCompaniesSet Is Nothing Then
			' sCompaniesSet is typed, so this calls the overload that reuses the stored code and
			' name.
			Return Fill(sCompaniesSet)
		Else
			sCompaniesSet = New sCompaniesDataSet()

			Fill(sCompaniesSet)
			' Always merge the DataSet. This will not delete the other data.
			dataSet.Merge(sCompaniesSet)
			Return 0


		End If

	End Function

	Private Function System_Data_IDataAdapter_Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill
		Return Fill(dataSet)
	End Function

	Private Function IsCompaniesDataAdapter_Fill(ByVal dataSet As DataSet) As Integer Implements IsCompaniesDataAdapter.Fill
		Return Fill(dataSet)
	End Function

	Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsCompaniesDataAdapter.FillPage

		sCompaniesSet = TryCast(dataSet, sCompaniesDataSet)
		If Not sCompaniesSet Is Nothing Then
			Return FillPage(sCompaniesSet, startRow, maxRows)
		Else
			sCompaniesSet = New sCompaniesDataSet()

			FillPage(sCompaniesSet, startRow, maxRows)
			' Always merge the DataSet. This will not delete the other data.
			dataSet.Merge(sCompaniesSet)
			Return 0


		End If

	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As sCompaniesDataSet) As Integer Implements IsCompaniesDataAdapter.Fill
		' Throws ArgumentException when no code and name have been stored by an earlier fill,
		' count or GetFillParameters call.
		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString)
		Else
			Throw (New ArgumentException())
		End If
		Return 0
	End Function

	Public Overridable Overloads Function FillPage(ByVal dataSet As sCompaniesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsCompaniesDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString, startRow, maxRows)
		Else
			Throw (New ArgumentException())
		End If
		Return 0
	End Function

	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim curRow As Integer
		' The Filter text goes first, and the code and name tests are always present, so the
		' clause is never empty.
		m_WhereString = " WHERE " & filterString & "  (TM1.[CompanyCode] = @strCode) AND (TM1.[CompanyName] = @strName)"

		' There are three cases: a negative maxRows reads all rows, startRow 0 uses TOP maxRows,
		' and a later page excludes the first startRow ids.
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[CompanyID], TM1.[CompanyName], TM1.[CompanyCode] FROM [xCompanies] TM1" + m_WhereString & orderString + ""
			Else
				If m_WhereString.TrimEnd(" ") = "".TrimEnd(" ") Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' The match count limits the page. With startRow 20 and maxRows 10, a count of 25
				' gives 5 rows, a count of 35 gives 10, and a count of 15 gives 0 and returns with
				' nothing added.
				Dim tempNumRows As Integer = GetInternalRecordCount(AV8strCode, AV9strName)
				m_TopRowCount = IIf(tempNumRows >= (startRow + maxRows), maxRows, IIf(tempNumRows >= startRow, tempNumRows - startRow, 0))
				If m_TopRowCount = 0 Then Exit Sub

				' The innermost query takes the ids of the first startRow rows in order. The
				' middle query takes the next maxRows ids not among them, and the outer query
				' reads those rows in the same order.
				scmdbuf = "SELECT TM1.[CompanyID], TM1.[CompanyName], TM1.[CompanyCode] FROM [xCompanies] TM1" _
				& " WHERE TM1.[CompanyID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[CompanyID] " _
				& " FROM [xCompanies] TM1" + m_WhereString _
				& sWhereSep & "TM1.[CompanyID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[CompanyID] " _
				& " FROM [xCompanies] TM1" + m_WhereString _
				& orderString & ")" _
				& orderString & ")" _
				& orderString + ""
			End If
		Else
			scmdbuf = "SELECT TM1.[CompanyID], TM1.[CompanyName], TM1.[CompanyCode] FROM [xCompanies] TM1" + m_WhereString & orderString & " "
		End If
		' Getting command
		' Using cmxCompaniesSelect2,Org = xCompanies
		cmxCompaniesSelect2 = connDefault.GetCommand(scmdbuf, False)
		If cmxCompaniesSelect2.IDbCommand.Parameters.Count = 0 Then
			cmxCompaniesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCode", DbType.String, 50))
			cmxCompaniesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strName", DbType.String, 50))
		End If

		cmxCompaniesSelect2.SetParameter(0, AV8strCode)
		cmxCompaniesSelect2.SetParameter(1, AV9strName)

		' Set up error handling
		cmxCompaniesSelect2.ErrorMask = cmxCompaniesSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
		xCompaniesSelect2 = cmxCompaniesSelect2.FetchData()
		curRow = 0
		' Stops after maxRows rows. With -1, curRow never equals it, so only the end of the data
		' stops the loop.
		While cmxCompaniesSelect2.HasMoreRows AndAlso curRow <> maxRows


			m_CompanyID = dsDefault.Db.GetInt64(xCompaniesSelect2, 0, m__CompanyIDIsNull)
			m_CompanyName = dsDefault.Db.GetString(xCompaniesSelect2, 1, m__CompanyNameIsNull)
			m_CompanyCode = dsDefault.Db.GetString(xCompaniesSelect2, 2, m__CompanyCodeIsNull)
			' Move row data to DataRow in DataSet
			rowxCompanies = sCompaniesSet.xCompanies.NewxCompaniesRow()
			' IIf evaluates both branches and returns DBNull.Value when the null flag was set by
			' the read.
			rowxCompanies.Item("CompanyID") = IIf(m__CompanyIDIsNull, DBNull.Value, m_CompanyID)
			AddRowXcompanies()
			curRow += 1
			cmxCompaniesSelect2.HasMoreRows = xCompaniesSelect2.Read()
		End While

		xCompaniesSelect2.Close()
		Cleanup()
	End Sub

	Protected Sub Cleanup()

		' Close datastore and release connections to pool
		dsDefault.Dispose()

	End Sub
	Private Sub AddRowXcompanies()
		' Adds the new row to the DataTable xCompanies
		sCompaniesSet.xCompanies.AddxCompaniesRow(rowxCompanies)
		' Accepting changes leaves the row Unchanged rather than Added, so the set does not report
		' it as a pending insert.
		rowxCompanies.AcceptChanges()
	End Sub

	Property Filter() As String Implements IsCompaniesDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			' QueryHelper turns the condition into the form that executePrivate places in front of
			' the code and name tests.
			filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Xcompanies()
		' An empty list yields no ORDER BY until the caller adds OrderAttribute items.
		Order = New ArrayList()


	End Sub

	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Private Sub Initialize()
		' Set up data readers, resource managers and connections
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		' Init record variables
		AV8strCode = ""
		AV9strName = ""
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0
		m__CompanyIDIsNull = False
		m_CompanyID = 0
		m__CompanyNameIsNull = False
		m_CompanyName = ""
		m__CompanyCodeIsNull = False
		m_CompanyCode = ""

		' The thread-slot transaction is taken only when none is set. Once taken, it stays for
		' later fills and counts on this adapter.
		If Me.Transaction Is Nothing Then
			Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub


End Class
