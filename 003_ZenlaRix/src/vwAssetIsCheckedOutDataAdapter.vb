' Reads assets joined with their location, site, department, condition, type and category from SQL
' Server. It keeps the rows that match nine filter values (seven substring matches and two flags)
' and loads them into the eaAsset table of a vwAssetIsCheckedOutDataSet. The typed Fill and
' FillPage overloads reset state through Initialize, store the filter values in a cached parameter
' array and in private fields, and rebuild the ORDER BY text from Order. They then call
' executePrivate, which builds the SQL, binds padded values and copies each fetched row into the
' dataset. The untyped and parameterless overloads replay the last stored filter values, and
' Update throws, so the adapter only reads.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwAssetIsCheckedOutDataAdapter
	Implements IDataAdapter
	Implements IvwAssetIsCheckedOutDataAdapter
	''' <summary>
	''' Target of the current fill; executePrivate adds its rows to this set's eaAsset table.
	''' </summary>
	Private vwAssetIsCheckedOutSet As vwAssetIsCheckedOutDataSet
	''' <summary>
	''' Explicit transaction for the connection; when Nothing, Initialize looks for one in the
	''' thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Created once per adapter from the configured connection string with the SQL Server 2005
	''' handler; every query gets its connection from here and Cleanup disposes it.
	''' </summary>
	Private dsDefault As New Deklarit.Data.DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

	''' <summary>
	''' The ORDER BY text is built from the empty list Init_order_Eaasset creates, so it starts as
	''' an empty string until Order gets entries and a fill rebuilds it.
	''' </summary>
	Public Sub New()
		Init_order_Eaasset()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>Set the transaction on this object.</summary>
	Public Property Transaction() As IDbTransaction
		Get
			' Returns whatever was set or picked up from the thread slot by Initialize; reading it
			' does not consult the slot.
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			' Takes effect on the next fill, when GetReadWriteConnection receives it.
			daCurrentTransaction = Value
	End Set
	End Property

	''' <summary>Retrieve the order on this object.</summary>
	Public Property Order() As ArrayList
		Get
			' Holds OrderAttribute objects; the cached ORDER BY strings are only recomputed by the
			' constructor and by the typed Fill and FillPage, not by this property.
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			' Replacing the list does not refresh orderString; the new order applies from the next
			' typed fill.
			orderArray = Value
	End Set
	End Property

	''' <summary>
	''' Builds an ORDER BY clause from OrderAttribute entries. An entry whose ascending flag equals
	''' AscendingOrder is emitted plain; any other gets DESC. Passing False therefore gives the
	''' reversed order.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		' An empty list leaves both strings empty, so the result is "" and no ORDER BY is added to
		' the query.
		Dim strOrder = ""
		Dim strComma = ""

		If ListOrder.Count > 0 Then
			' Only the first entry is prefixed with ORDER BY; after it the separator becomes a
			' comma.
			strComma = " ORDER BY "
		End If

		Dim orderAttr As vwAssetIsCheckedOutDataAdapter.OrderAttribute	
		' Example with AssetNo ascending then SiteName descending and AscendingOrder True gives "
		' ORDER BY  TM1.[AssetNo],  T3.[SiteName] DESC". With False the same list gives " ORDER BY
		' TM1.[AssetNo] DESC,  T3.[SiteName]".
		For Each orderAttr In ListOrder
			If orderAttr.OrderAttributeAscending = AscendingOrder Then
				strOrder = strOrder & strComma + " " + orderAttr.OrderAttributeString
			Else
				strOrder = strOrder & strComma + " " + orderAttr.OrderAttributeString + " DESC"
			End If
			strComma = ", "
		Next orderAttr

		Return strOrder
	End Function

	' IDataAdapter
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The setter discards its value, so this always reports Passthrough.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property
	''' <summary>
	''' The setter discards its value, so this always reports Ignore.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on every read, so mappings added to it are not
			' kept or used.
			Return New DataTableMappingCollection
		End Get
	End Property

	''' <summary>Retrieve the DataSet metadata.</summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' No database access; the array just mirrors the tables already in the dataset, and a
		' dataset with no tables gives an array of length zero.
		Dim reply(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(reply, 0)
		Return reply
	End Function

	''' <summary>Inherited from IDataAdapter, not implemented.</summary>
	Public Overridable Function Update(ByVal dataset As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' Any attempt to write changes back through this adapter fails.
		Throw New InvalidOperationException
	End Function


	' Section for Fill command GetFillParameters
	Private fillDataParameters() As DbParameter
	''' <summary>
	''' The array is built lazily and cached. Its index order runs boolIsCheckedOut at 0, the seven
	''' strings at 1 to 7 and boolIsDisposed at 8. That order differs from the SQL command
	''' parameters, which put the strings first and boolIsCheckedOut last.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' After the first call the same DbParameter objects are reused, so values written by
		' SetFillParameters stay visible to later calls.
		If fillDataParameters Is Nothing Then
			Dim dbProvFact As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

			Dim paramboolIsCheckedOut As DbParameter = dbProvFact.CreateParameter()
			paramboolIsCheckedOut.ParameterName = "boolIsCheckedOut"
			paramboolIsCheckedOut.DbType = DbType.Boolean

			Dim paramstrAssetNo As DbParameter = dbProvFact.CreateParameter()
			paramstrAssetNo.ParameterName = "strAssetNo"
			paramstrAssetNo.DbType = DbType.String

			Dim paramstrLocationName As DbParameter = dbProvFact.CreateParameter()
			paramstrLocationName.ParameterName = "strLocationName"
			paramstrLocationName.DbType = DbType.String

			Dim paramstrSiteName As DbParameter = dbProvFact.CreateParameter()
			paramstrSiteName.ParameterName = "strSiteName"
			paramstrSiteName.DbType = DbType.String

			Dim paramstrConditionDescription As DbParameter = dbProvFact.CreateParameter()
			paramstrConditionDescription.ParameterName = "strConditionDescription"
			paramstrConditionDescription.DbType = DbType.String

			Dim paramstrSerialNo As DbParameter = dbProvFact.CreateParameter()
			paramstrSerialNo.ParameterName = "strSerialNo"
			paramstrSerialNo.DbType = DbType.String

			Dim paramstrDepartmentName As DbParameter = dbProvFact.CreateParameter()
			paramstrDepartmentName.ParameterName = "strDepartmentName"
			paramstrDepartmentName.DbType = DbType.String

			Dim paramstrCategoryDescription As DbParameter = dbProvFact.CreateParameter()
			paramstrCategoryDescription.ParameterName = "strCategoryDescription"
			paramstrCategoryDescription.DbType = DbType.String

			Dim paramboolIsDisposed As DbParameter = dbProvFact.CreateParameter()
			paramboolIsDisposed.ParameterName = "boolIsDisposed"
			paramboolIsDisposed.DbType = DbType.Boolean

			fillDataParameters = New DbParameter() {paramboolIsCheckedOut, paramstrAssetNo, paramstrLocationName, paramstrSiteName, paramstrConditionDescription, paramstrSerialNo, paramstrDepartmentName, paramstrCategoryDescription, paramboolIsDisposed}
		End If

		' Parameters returned before any typed fill carry no values yet.
		Return fillDataParameters
	End Function

	''' <summary>
	''' The array is created on the first call, and every call stores its values in it.
	''' </summary>
	Private Sub SetFillParameters(ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean)
		' Ensures the cached array exists before its slots are written.
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If

		' Indexes 0 to 8 must stay in step with the array built in GetFillParameters, because the
		' parameterless Fill and FillPage read them back by the same positions.
		fillDataParameters(0).Value = boolIsCheckedOut
		fillDataParameters(1).Value = strAssetNo
		fillDataParameters(2).Value = strLocationName
		fillDataParameters(3).Value = strSiteName
		fillDataParameters(4).Value = strConditionDescription
		fillDataParameters(5).Value = strSerialNo
		fillDataParameters(6).Value = strDepartmentName
		fillDataParameters(7).Value = strCategoryDescription
		fillDataParameters(8).Value = boolIsDisposed
	End Sub

	''' <summary>Fill the DataSet by the results of the parameterized SELECT statement.</summary>
	Public Overridable Function Fill(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwAssetIsCheckedOutDataAdapter.Fill
		' Initialize clears all per-query fields, so it must run before the filter values are
		' copied into the AV fields below.
		Initialize()
		' The connection is tied to the current transaction (possibly taken from the thread slot
		' by Initialize).
		connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		' Rows read by executePrivate go into this dataset.
		Me.vwAssetIsCheckedOutSet = dataSet
		' Stores the filters so later parameterless calls can repeat this query.
		SetFillParameters (boolIsCheckedOut, strAssetNo, strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, boolIsDisposed)

	' executePrivate and the count query read the filters from these fields, not from the
	' arguments.
	Me.AV8boolIsC = boolIsCheckedOut
	Me.AV9strAsse = strAssetNo
	Me.AV10strLoc = strLocationName
	Me.AV11strSit = strSiteName
	Me.AV12strCon = strConditionDescription
	Me.AV13strSer = strSerialNo
	Me.AV14strDep = strDepartmentName
	Me.AV15strCat = strCategoryDescription
	Me.AV16boolIs = boolIsDisposed


	' reset orders because filter chaged the where clause
	orderString = GetOrderString(Order, True)
	reverseOrderString = GetOrderString(Order, False)

	Try
		' A maxRows of -1 selects the unpaged SQL, and the row loop never stops early because its
		' counter never equals -1.
		executePrivate(0, -1)
		
	Finally
		' Runs even when the query throws, so the data store is disposed on every path.
		Cleanup()
	End Try

	' The return value is 0 whatever number of rows was loaded; callers must count rows in the
	' dataset.
	Return 0
End Function 'Fill

	''' <summary>Fill the DataSet by the results of the parameterized SELECT statement.</summary>
	Public Overridable Function FillPage(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetIsCheckedOutDataAdapter.FillPage
		' Same setup as Fill; only the paging arguments passed to executePrivate differ.
		Initialize()
		connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		Me.vwAssetIsCheckedOutSet = dataSet
		SetFillParameters (boolIsCheckedOut, strAssetNo, strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, boolIsDisposed)

	Me.AV8boolIsC = boolIsCheckedOut
	Me.AV9strAsse = strAssetNo
	Me.AV10strLoc = strLocationName
	Me.AV11strSit = strSiteName
	Me.AV12strCon = strConditionDescription
	Me.AV13strSer = strSerialNo
	Me.AV14strDep = strDepartmentName
	Me.AV15strCat = strCategoryDescription
	Me.AV16boolIs = boolIsDisposed


	' reset orders because filter chaged the where clause
	orderString = GetOrderString(Order, True)
	reverseOrderString = GetOrderString(Order, False)

	Try
		' startRow rows are skipped and at most maxRows are loaded; for example startRow 20 and
		' maxRows 10 load rows 21 to 30 of the ordered result.
		Me.executePrivate(startRow, maxRows)
		
	Finally
		' Disposes the data store whether or not paging succeeded.
		Me.Cleanup()
	End Try

	' Always 0, as in Fill.
	Return 0
	End Function


	''' <summary>Retrieve record count based on given parameters</summary>
	Public Overridable Function GetRecordCount(ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwAssetIsCheckedOutDataAdapter.GetRecordCount
		' Unlike Fill, this does not call Initialize first, so the AV fields keep their values
		' from the last fill.
		Try
			' Also records these filters for later parameterless Fill and FillPage calls.
			SetFillParameters (boolIsCheckedOut, strAssetNo, strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, boolIsDisposed)
			Return GetInternalRecordCount(boolIsCheckedOut, strAssetNo, strLocationName, strSiteName, strConditionDescription, strSerialNo, strDepartmentName, strCategoryDescription, boolIsDisposed)
		Finally
			' Disposes the data store after the count, including when the query fails.
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Shared by GetRecordCount and by executePrivate's paging branch, so the count and the page
	''' query must apply the same joins and filters.
	''' </summary>
	Private Function GetInternalRecordCount(ByVal boolIsCheckedOut As Boolean, ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal boolIsDisposed As Boolean) As Integer

		' Overwrites connDefault, so when called from executePrivate the page query that follows
		' uses the connection obtained here.
		connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		' Each string filter is wrapped in % on both sides, so it matches a substring anywhere in
		' the column. An empty filter matches every non-null value, while a NULL column value
		' never matches LIKE and drops the row. The Filter property's text is not part of this
		' clause.
		Dim m_WhereString As String = " WHERE (T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed) AND (T1.[AssetIsCheckedOut] = @boolIsCheckedOut)"

		' The inner joins drop any asset missing a location, site, department, condition, type or
		' category row, so such assets are never counted.
		scmdbuf = "SELECT COUNT(*) FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + "  "
		cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)

		' Parameters are added only when the command has none. SetParameter indexes 0 to 8 follow
		' this order of addition.
		If (cmeaAssetSelect1.IDbCommand.Parameters.Count = 0) Then
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
			cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
		End If

		' Trailing spaces are trimmed and the value is padded to 50 characters with %, the LIKE
		' wildcard. The padding therefore does not narrow the match, and the result fits the
		' 50-character parameter size declared above.
		lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
		lV10strLoc = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
		lV11strSit = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
		lV12strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
		lV13strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
		lV14strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
		lV15strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")

		' Positions 0 to 6 are the strings and 7 and 8 the flags, in the order the parameters were
		' added above.
		cmeaAssetSelect1.SetParameter(0, lV9strAsse)
		cmeaAssetSelect1.SetParameter(1, lV10strLoc)
		cmeaAssetSelect1.SetParameter(2, lV11strSit)
		cmeaAssetSelect1.SetParameter(3, lV12strCon)
		cmeaAssetSelect1.SetParameter(4, lV13strSer)
		cmeaAssetSelect1.SetParameter(5, lV14strDep)
		cmeaAssetSelect1.SetParameter(6, lV15strCat)
		cmeaAssetSelect1.SetParameter(7, boolIsDisposed)
		cmeaAssetSelect1.SetParameter(8, boolIsCheckedOut)

		 cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound
		 eaAssetSelect1 = cmeaAssetSelect1.FetchData()

		' A DBNull first column yields a count of 0 instead of an exception from GetInt32.
		If (eaAssetSelect1.IsDBNull(0)) Then
			m_RecordCount = 0
		Else
			m_RecordCount = eaAssetSelect1.GetInt32(0)
		End If

		' The reader is closed before returning so the connection can run the page query next.
		eaAssetSelect1.Close()
		Return m_RecordCount

	End Function

	''' <summary>Fill the DataSet by the results of the stored query without parameters.</summary>
	Public Overridable Function Fill(ByVal dataset As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwAssetIsCheckedOutDataAdapter.Fill
		' A typed argument is passed on to the typed overload. Any other DataSet receives the rows
		' through a merge.
		Me.vwAssetIsCheckedOutSet = TryCast(dataset, vwAssetIsCheckedOutDataSet)
		' The typed parameterless overload replays the last stored filters and throws
		' ArgumentException if none were ever stored.
		If (vwAssetIsCheckedOutSet IsNot Nothing) Then
			Return Fill(vwAssetIsCheckedOutSet)
		Else
			' Rows are loaded into a fresh typed set and then merged into the caller's dataset,
			' creating or matching tables by name.
			vwAssetIsCheckedOutSet = New vwAssetIsCheckedOutDataSet
			Fill(vwAssetIsCheckedOutSet)
			dataset.Merge(vwAssetIsCheckedOutSet)
			' Returns 0 in both branches, consistent with the typed overloads.
			Return 0
		End If
	End Function

	''' <summary>Fill the DataSet by the results of the stored query without parameters.</summary>
	Public Overridable Function FillPage(ByVal dataset As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetIsCheckedOutDataAdapter.FillPage
		' Same split as Fill(DataSet): a typed set is filled directly, any other dataset receives
		' a merged copy.
		Me.vwAssetIsCheckedOutSet = TryCast(dataset, vwAssetIsCheckedOutDataSet)
		If (vwAssetIsCheckedOutSet IsNot Nothing) Then
			Return FillPage(vwAssetIsCheckedOutSet, startRow, maxRows)
		Else
			' A fresh typed set collects the page before it is merged into the caller's dataset.
			vwAssetIsCheckedOutSet = New vwAssetIsCheckedOutDataSet
			FillPage(vwAssetIsCheckedOutSet, startRow, maxRows)
			dataset.Merge(vwAssetIsCheckedOutSet)
			Return 0
		End If
	End Function

	''' <summary>Fill the DataSet by the results of the stored query without parameters.</summary>
	Public Overridable Function Fill(ByVal dataSet As vwAssetIsCheckedOutDataSet) As Integer Implements IvwAssetIsCheckedOutDataAdapter.Fill
		' Requires a previous typed Fill, FillPage or GetRecordCount to have stored filter values.
		' The flags round-trip through text, e.g. True becomes "True" and is parsed back.
		If (fillDataParameters IsNot Nothing) Then
			Fill(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString), fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, fillDataParameters(7).Value.ToString, Boolean.Parse(fillDataParameters(8).Value.ToString))
		Else
			' Without stored filters there is no query to repeat.
			Throw New ArgumentException()
		End If

		Return 0
	End Function

	''' <summary>Fill the DataSet by the results of the stored query with parameters.</summary>
	Public Overridable Function FillPage(ByVal dataSet As vwAssetIsCheckedOutDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetIsCheckedOutDataAdapter.FillPage
		' Same replay rule as the parameterless Fill, with the paging arguments passed through.
		If (fillDataParameters IsNot Nothing) Then
			FillPage(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString), fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, fillDataParameters(7).Value.ToString, Boolean.Parse(fillDataParameters(8).Value.ToString), startRow, maxRows)
		Else
			' Thrown when no typed call has yet stored filter values.
			Throw New ArgumentException()
		End If
		Return 0
	End Function

	' The execute method fetches data from the database
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


		' filterString from the Filter property is placed right after WHERE, ahead of the fixed
		' conditions, and is empty when Filter was never set. Columns of the main asset table use
		' alias TM1 here, matching the names in attributeNames.
		m_WhereString = " WHERE " + filterString + "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T5.[ConditionDescription] like '%' + @strConditionDescription + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed) AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut)"

		' A negative maxRows, as Fill passes, takes the unpaged branch below.
		If (maxRows >= 0) Then
			' The first page needs no skipping, so a plain TOP maxRows with the order clause is
			' enough.
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[ConditionDescription], TM1.[AssetSerialNo], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + ""
			Else
				' m_WhereString always begins with " WHERE ", so this comparison is never equal
				' and the separator is always " AND ".
				If (String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' The AV fields carry the same filters as the page query, so the total matches
				' what the page query sees, apart from the Filter text, which the count does not
				' apply.
				Dim recordCount As Integer = GetInternalRecordCount(Me.AV8boolIsC, Me.AV9strAsse, Me.AV10strLoc, Me.AV11strSit, Me.AV12strCon, Me.AV13strSer, Me.AV14strDep, Me.AV15strCat, Me.AV16boolIs)
				' Rows left for this page: with 25 matches, startRow 20 and maxRows 10, 25 < 30
				' but 25 >= 20, so 5. With startRow 30 it is 0. m_TopRowCount is only used for the
				' zero test below; the SQL still uses maxRows.
				m_TopRowCount = CInt(IIf(recordCount >= (startRow + maxRows), maxRows, IIf(recordCount >= startRow, recordCount - startRow, 0)))

				' When the page starts past the last match, no query runs and the dataset gets no
				' rows.
				If (m_TopRowCount = 0) Then
					Exit Sub
				End If
				' Picks IDs among the first maxRows matches that are not among the first startRow
				' matches, both by orderString, then returns those rows in the same order. Which
				' rows form a page depends on orderString giving a stable order.
				scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[ConditionDescription], TM1.[AssetSerialNo], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID]) WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + sWhereSep + "TM1.[AssetID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + ")" + orderString + ")" + orderString + ""
			End If
		Else
			' Unpaged query with the same joins, filters and order.
			scmdbuf = "SELECT TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[ConditionDescription], TM1.[AssetSerialNo], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + " "
		End If

		' A command is obtained for the SQL text just built; parameters are added below only when
		' it has none.
		cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)

		If (cmeaAssetSelect2.IDbCommand.Parameters.Count = 0) Then
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
			cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
		End If

		' Same padding as in GetInternalRecordCount, but from the stored AV fields.
		lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(Me.AV9strAsse), 50, "%")
		lV10strLoc = StringUtil.PadRight(StringUtil.RTrim(Me.AV10strLoc), 50, "%")
		lV11strSit = StringUtil.PadRight(StringUtil.RTrim(Me.AV11strSit), 50, "%")
		lV12strCon = StringUtil.PadRight(StringUtil.RTrim(Me.AV12strCon), 50, "%")
		lV13strSer = StringUtil.PadRight(StringUtil.RTrim(Me.AV13strSer), 50, "%")
		lV14strDep = StringUtil.PadRight(StringUtil.RTrim(Me.AV14strDep), 50, "%")
		lV15strCat = StringUtil.PadRight(StringUtil.RTrim(Me.AV15strCat), 50, "%")
		' Parameter positions follow the order of addition above, so the flags go last: disposed
		' at 7, checked out at 8.
		cmeaAssetSelect2.SetParameter(0, lV9strAsse)
		cmeaAssetSelect2.SetParameter(1, lV10strLoc)
		cmeaAssetSelect2.SetParameter(2, lV11strSit)
		cmeaAssetSelect2.SetParameter(3, lV12strCon)
		cmeaAssetSelect2.SetParameter(4, lV13strSer)
		cmeaAssetSelect2.SetParameter(5, lV14strDep)
		cmeaAssetSelect2.SetParameter(6, lV15strCat)
		cmeaAssetSelect2.SetParameter(7, Me.AV16boolIs)
		cmeaAssetSelect2.SetParameter(8, Me.AV8boolIsC)

		 cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound
		 ' The loop below reads the current row before calling Read, so it relies on FetchData
		 ' having set HasMoreRows and positioned the reader on the first row.
		 eaAssetSelect2 = cmeaAssetSelect2.FetchData()

                ' Counts rows added; when it reaches maxRows the loop stops, which never happens
                ' for -1.
                Dim index = 0
		While (cmeaAssetSelect2.HasMoreRows AndAlso (index <> maxRows))
			' Each Db getter sets the matching null flag by ordinal; the flags decide below
			' whether the row gets DBNull.
			Me.m_AssetID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 0, Me.m__AssetIDIsNull)
			Me.m_LocationName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 1, Me.m__LocationNameIsNull)
			Me.m_SiteName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, Me.m__SiteNameIsNull)
			Me.m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 3, Me.m__ConditionDescriptionIsNull)
			Me.m_AssetSerialNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 4, Me.m__AssetSerialNoIsNull)
			Me.m_DepartmentName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, Me.m__DepartmentNameIsNull)
			Me.m_AssetCategoryDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 6, Me.m__AssetCategoryDescriptionIsNull)
			Me.m_AssetNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 7, Me.m__AssetNoIsNull)
			Me.m_AssetIsDisposed = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 8, Me.m__AssetIsDisposedIsNull)
			Me.m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 9, Me.m__AssetIsCheckedOutIsNull)
			' The key columns 10 to 15 are read into fields but none of them is stored in the
			' dataset row.
			m_LocationID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 10, Me.m__LocationIDIsNull)
			m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 11, Me.m__SiteIDIsNull)
			m_DepartmentID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 12, Me.m__DepartmentIDIsNull)
			m_ConditionID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 13, Me.m__ConditionIDIsNull)
			m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 14, Me.m__AssetTypeIDIsNull)
			m_AssetCategoryID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 15, Me.m__AssetCategoryIDIsNull)

			' Reads ordinals already read above, so the fields hold the same values.
			m_LocationName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 1, Me.m__LocationNameIsNull)


			m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 11, Me.m__SiteIDIsNull)


			m_SiteName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 2, Me.m__SiteNameIsNull)


			m_DepartmentName = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 5, Me.m__DepartmentNameIsNull)


			m_ConditionDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 3, Me.m__ConditionDescriptionIsNull)


			m_AssetCategoryID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 15, Me.m__AssetCategoryIDIsNull)


			m_AssetCategoryDescription = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 6, Me.m__AssetCategoryDescriptionIsNull)

			' Creates a detached row for the typed table; it is attached by AddRowEaasset.
			roweaAsset = vwAssetIsCheckedOutSet.eaAsset.NeweaAssetRow

			' A null column becomes DBNull in the row instead of the field's default value.
			roweaAsset("AssetID") = IIf(m__AssetIDIsNull, Convert.DBNull, m_AssetID)

			roweaAsset("LocationName") = IIf(m__LocationNameIsNull, Convert.DBNull, m_LocationName)

			roweaAsset("SiteName") = IIf(m__SiteNameIsNull, Convert.DBNull, m_SiteName)

			roweaAsset("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, Convert.DBNull, m_ConditionDescription)

			roweaAsset("AssetSerialNo") = IIf(m__AssetSerialNoIsNull, Convert.DBNull, m_AssetSerialNo)

			roweaAsset("DepartmentName") = IIf(m__DepartmentNameIsNull, Convert.DBNull, m_DepartmentName)

			roweaAsset("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, Convert.DBNull, m_AssetCategoryDescription)

			roweaAsset("AssetNo") = IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)

			roweaAsset("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, Convert.DBNull, m_AssetIsDisposed)

			roweaAsset("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, Convert.DBNull, m_AssetIsCheckedOut)

			' Adds the row to the table and marks it unchanged.
			AddRowEaasset()

			index += 1

			' Advancing at the end of the loop keeps HasMoreRows false once the reader is
			' exhausted, ending the loop.
			cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read()
		End While

		' The reader is closed before the data store is disposed.
		eaAssetSelect2.Close()

		' Disposes the data store after the rows are loaded; the typed Fill and FillPage also call
		' Cleanup in their Finally blocks.
		Cleanup()

	End Sub

	Protected Sub Cleanup()
		' Releases the data store shared by all queries of this adapter.
		Me.dsDefault.Dispose()
	End Sub


	Private Sub AddRowEaasset()
		' Adding the row before AcceptChanges is required; AcceptChanges on a detached row would
		' not mark it as loaded.
		vwAssetIsCheckedOutSet.eaAsset.AddeaAssetRow(roweaAsset)
		' Leaves the row Unchanged, so the loaded data shows no pending inserts.
		roweaAsset.AcceptChanges()
	End Sub

	''' <summary>
	''' Raw text given to Filter, returned as-is by its getter.
	''' </summary>
	Private filterCondition As String
	''' <summary>
	''' Processed form of Filter that executePrivate places after WHERE; it stays Nothing until
	''' Filter is set, which concatenates as an empty string.
	''' </summary>
	Private filterString As String
	Private filterStringCond As String

	''' <summary>The filter string to add to the queries.</summary>
	Public Property Filter() As String Implements IvwAssetIsCheckedOutDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			' Keeps the original text and recomputes the query fragment on every set.
			filterCondition = Value

			' Only executePrivate uses the result; GetInternalRecordCount builds its clause
			' without it.
			filterString = DeKlarit.Data.QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Eaasset()
		' Starts with no ordering, which makes GetOrderString return an empty clause.
		Order = New ArrayList()
	End Sub

	''' <summary>
	''' Recomputed by the constructor and by each typed fill from Order; executePrivate appends
	''' orderString to its queries.
	''' </summary>
	Private orderString, reverseOrderString As String ' cache order string to avoid multiple createOrderString
	Private orderArray As ArrayList

	' Database CommandText sections

	' Command Name: eaAssetSelect1
	' Command Text: SELECT COUNT(*) FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])[WHEREVAR]  
	' Command Type: Select
	' Command Name: eaAssetSelect2
	' Command Text: SELECT [APPROWS]TM1.[AssetID], T2.[LocationName], T3.[SiteName], T5.[ConditionDescription], TM1.[AssetSerialNo], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])[WHEREVAR][ORDER]  
	' Command Type: Select


	''' <summary>Define the name of all attributes, useful for the construction of the Order object.</summary>
	Public Enum Attribute As Integer
		''' <summary>
		''' Each value is an index into attributeNames, so the enum and that array must stay in the
		''' same order.
		''' </summary>
		AssetID = 0
		LocationName = 1
		SiteName = 2
		ConditionDescription = 3
		AssetSerialNo = 4
		DepartmentName = 5
		AssetCategoryDescription = 6
		AssetNo = 7
		AssetIsDisposed = 8
		AssetIsCheckedOut = 9
	End Enum

	''' <summary>
	''' One sort key for Order; the column text is looked up once at construction, so later changes
	''' to OrderAttributeName do not update OrderAttributeString.
	''' </summary>
	Public Class OrderAttribute
		''' <summary>
		''' The enum value used to look up the column text when the entry is constructed.
		''' </summary>
		Public OrderAttributeName As Attribute
		''' <summary>
		''' Compared with the AscendingOrder argument of GetOrderString to decide whether DESC is
		''' added.
		''' </summary>
		Public OrderAttributeAscending As Boolean
		''' <summary>
		''' The aliased column text inserted into the ORDER BY clause.
		''' </summary>
		Public OrderAttributeString As String

		''' <summary>
		''' Direction is set by the caller here; the other constructor defaults to ascending.
		''' </summary>
		Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = ascending
			Me.OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
		''' <summary>
		''' Defaults to ascending.
		''' </summary>
		Public Sub New(ByVal attributeName As Attribute)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(OrderAttributeName)
		End Sub
	End Class

    ''' <summary>
    ''' Column texts use the TM1 alias of executePrivate's queries, so they fit only those queries,
    ''' not the T1-aliased count query.
    ''' </summary>
    Private Shared attributeNames() As String = _
    {"TM1.[AssetID]", _
    "T2.[LocationName]", _
    "T3.[SiteName]", _
    "T5.[ConditionDescription]", _
    "TM1.[AssetSerialNo]", _
    "T4.[DepartmentName]", _
    "T7.[AssetCategoryDescription]", _
    "TM1.[AssetNo]", _
    "TM1.[AssetIsDisposed]", _
    "TM1.[AssetIsCheckedOut]"}

	''' <summary>
	''' A value outside 0 to 9 fails with IndexOutOfRangeException from the array access.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
		Return attributeNames(CType(attributeValue, Integer))
	End Function

	''' <summary>
	''' Both are set by Initialize on each typed fill.
	''' </summary>
	Private resourceManager, resourceManagerTables As System.Resources.ResourceManager

	' Component Variables

	Private connDefault As ReadWriteConnection

	' Command variables
	Private cmeaAssetSelect1 As ReadWriteCommand
	''' <summary>
	''' Reader for the count query; opened and closed within GetInternalRecordCount.
	''' </summary>
	Private eaAssetSelect1 As IDataReader
	''' <summary>
	''' Command for the row query, built afresh from scmdbuf on each executePrivate call.
	''' </summary>
	Private cmeaAssetSelect2 As ReadWriteCommand
	''' <summary>
	''' Reader whose rows executePrivate copies into the dataset.
	''' </summary>
	Private eaAssetSelect2 As IDataReader

	''' <summary>
	''' m_RecordCount is the last count returned by GetInternalRecordCount; m_TopRowCount is the
	''' number of rows left for the requested page.
	''' </summary>
	Private m_RecordCount, m_TopRowCount As Integer
	Private m_AssetID As Int64
	Private m_LocationID As Int64
	Private m_SiteID As Int64
	Private m_DepartmentID As Int64
	Private m_ConditionID As Int64
	Private m_AssetTypeID As Int64
	Private m_AssetCategoryID As Int64
	''' <summary>
	''' Holds the SQL text most recently built by either query method.
	''' </summary>
	Private scmdbuf As String
	''' <summary>
	''' Row being filled by executePrivate before AddRowEaasset attaches it.
	''' </summary>
	Private roweaAsset As vwAssetIsCheckedOutDataSet.eaAssetRow
	''' <summary>
	''' m_WhereString holds the current WHERE clause; sWhereSep joins it to the paging condition in
	''' the nested query.
	''' </summary>
	Private m_WhereString, sWhereSep As String

	''' <summary>
	''' The AV fields keep the current fill's filter values after the arguments go out of scope, for
	''' executePrivate and its paging count.
	''' </summary>
	Private AV8boolIsC As Boolean
	Private AV9strAsse As String
	Private AV10strLoc As String
	Private AV11strSit As String
	Private AV12strCon As String
	Private AV13strSer As String
	Private AV14strDep As String
	Private AV15strCat As String
	Private AV16boolIs As Boolean
	''' <summary>
	''' The lV fields hold the trimmed, %-padded string values bound to the SQL parameters.
	''' </summary>
	Private lV9strAsse As String
	Private lV10strLoc As String
	Private lV11strSit As String
	Private lV12strCon As String
	Private lV13strSer As String
	Private lV14strDep As String
	Private lV15strCat As String
	''' <summary>
	''' These flags are set by the Db getters and decide whether each row column receives DBNull.
	''' </summary>
	Private m__AssetIDIsNull, m__LocationNameIsNull, m__SiteNameIsNull As Boolean
	Private m__ConditionDescriptionIsNull, m__AssetSerialNoIsNull, m__DepartmentNameIsNull As Boolean
	Private m__AssetCategoryDescriptionIsNull, m__AssetNoIsNull, m__AssetIsDisposedIsNull As Boolean
	Private m__AssetIsCheckedOutIsNull As Boolean
	Private m__LocationIDIsNull, m__SiteIDIsNull, m__DepartmentIDIsNull, m__ConditionIDIsNull As Boolean
	Private m__AssetTypeIDIsNull, m__AssetCategoryIDIsNull As Boolean

	Private m_AssetIsCheckedOut As Boolean

	Private m_LocationName, m_SiteName, m_ConditionDescription As String
	Private m_AssetSerialNo, m_DepartmentName, m_AssetCategoryDescription As String
	Private m_AssetNo As String
	Private m_AssetIsDisposed As Boolean

	''' <summary>
	''' Resets every per-query field so no value from a previous fill leaks into this one.
	''' </summary>
	Private Sub Initialize()
		' Resource managers are recreated on each call.
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		AV8boolIsC = False
		AV9strAsse = ""
		AV10strLoc = ""
		AV11strSit = ""
		AV12strCon = ""
		AV13strSer = ""
		AV14strDep = ""
		AV15strCat = ""
		AV16boolIs = False
		scmdbuf = ""
		m_WhereString = ""
		lV9strAsse = ""
		lV10strLoc = ""
		lV11strSit = ""
		lV12strCon = ""
		lV13strSer = ""
		lV14strDep = ""
		lV15strCat = ""
		m_RecordCount = 0
		sWhereSep = ""
		m_TopRowCount = 0
		m__AssetIDIsNull = False
		m_AssetID = 0
		m__LocationNameIsNull = False
		m_LocationName = ""
		m__SiteNameIsNull = False
		m_SiteName = ""
		m__ConditionDescriptionIsNull = False
		m_ConditionDescription = ""
		m__AssetSerialNoIsNull = False
		m_AssetSerialNo = ""
		m__DepartmentNameIsNull = False
		m_DepartmentName = ""
		m__AssetCategoryDescriptionIsNull = False
		m_AssetCategoryDescription = ""
		m__AssetNoIsNull = False
		m_AssetNo = ""
		m__AssetIsDisposedIsNull = False
		m_AssetIsDisposed = False
		m__AssetIsCheckedOutIsNull = False
		m_AssetIsCheckedOut = False
		m__LocationIDIsNull = False
		m_LocationID = 0
		m__SiteIDIsNull = False
		m_SiteID = 0
		m__DepartmentIDIsNull = False
		m_DepartmentID = 0
		m__ConditionIDIsNull = False
		m_ConditionID = 0
		m__AssetTypeIDIsNull = False
		m_AssetTypeID = 0
		m__AssetCategoryIDIsNull = False
		m_AssetCategoryID = 0

		' An explicitly set transaction takes precedence; otherwise one stored in the thread's
		' named data slot is adopted and kept for later fills.
		If Me.Transaction Is Nothing Then
			Dim i As Object = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
			If i IsNot Nothing Then
				' Once adopted, the transaction stays on the adapter, so later fills keep using it
				' even if the thread slot changes.
				Me.Transaction = CType(i, IDbTransaction)
			End If
		End If
	End Sub

End Class 'vwAssetIsCheckedOutDataAdapter
