' Fills a typed discrepancy data set from SQL Server by joining discrepancy records to their
' location and status, filtered by one location ID and two partial-match text values. Each fill
' entry point stores its three arguments both in a provider parameter array and in private fields,
' rebuilds the ORDER BY text from Order, then calls executePrivate. executePrivate builds one of
' three SELECT shapes (all rows, first page via TOP, later page via ROW_NUMBER), copies each row
' into a new table row and disposes the data store. Initialize runs first so that per-fill fields
' are reset and a transaction from the thread's named data slot is picked up. The adapter only
' reads: Update throws.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Globalization

Public Class vwDiscrepancyDataAdapter
	Implements System.Data.IDataAdapter, IvwDiscrepancyDataAdapter
	#Region " Declarations "
	''' <summary>
	''' Target set of the current fill; executePrivate adds its rows to this set's eaDiscrepancy
	''' table.
	''' </summary>
	Private vwDiscrepancySet As vwDiscrepancyDataSet
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' filterCondition is the raw text given to Filter; filterString is derived from it and placed
	''' straight after WHERE in executePrivate. Initialize does not reset either, so a filter stays
	''' in force for later fills.
	''' </summary>
	Private filterCondition, filterString, filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As System.Collections.ArrayList
	''' <summary>
	''' Created lazily by GetFillParameters and then cached. It also holds the last values passed to
	''' SetFillParameters, which the Fill and FillPage overloads without filter arguments read back.
	''' </summary>
	Private fillDataParameters() As System.Data.Common.DbParameter
	Private roweaDiscrepancy As vwDiscrepancyDataSet.eaDiscrepancyRow
	''' <summary>
	''' Working copies of the fill arguments, read by executePrivate when it binds the command
	''' parameters; Initialize resets them to 0 and empty strings.
	''' </summary>
	Private AV8intLoca As Integer
	Private m_RecordCount As Integer
	Private m_DiscrepancyID As Long
	Private m_LocationID As Long
	Private m_SiteID As Long
	Private m_DiscrepancyStatusID As Long
	Dim scmdbuf As String
	Dim m_WhereString As String
	Dim sWhereSep As String
	''' <summary>
	''' Null flags set by the typed getters for each column of the current row; executePrivate uses
	''' them to write DBNull instead of the value.
	''' </summary>
	Dim m__DiscrepancyIDIsNull As Boolean
	Dim m__LocationIDIsNull As Boolean
	Dim m__SiteIDIsNull As Boolean
	Dim m__DiscrepancyStatusIDIsNull As Boolean
	Dim m__DiscrepancyAssetNoIsNull As Boolean
	Dim m__DiscrepancyStatusDescriptionIsNull As Boolean
	Dim AV9strDisc As String
	Dim AV10strSta As String
	Dim lV9strDisc As String
	Dim lV10strSta As String
	Dim m_DiscrepancyAssetNo As String
	Dim m_DiscrepancyStatusDescription As String
	#End Region 'Declarations
	
	#Region " Constructors "
	
	''' <summary>
	''' Sets the default order, ascending by location, and precomputes the order strings. Each fill
	''' rebuilds them, so later changes to Order still take effect.
	''' </summary>
	Public Sub New()
		Init_order_Eadiscrepancy()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
	
	#End Region 'Constructors
	
	#Region " Properties "
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(vValue As System.Data.IDbTransaction)
			daCurrentTransaction = vValue
		End Set
	End Property
	
	Public Property Order() As System.Collections.ArrayList
		Get
			Order = orderArray
		End Get
		Set(vValue As System.Collections.ArrayList)
			orderArray = vValue
		End Set
	End Property
	#End Region 'Properties
	
	''' <summary>
	''' Joins the attributes into an ORDER BY clause. With the default single LocationID ascending
	''' entry, True gives " ORDER BY  TM1.[LocationID]" and False gives the same text with " DESC";
	''' an entry stored as descending is flipped the same way.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim sOrderStr As String = ""
		Dim sSep As String = ""
		' An empty list leaves sSep empty and the loop never runs, so the result is an empty
		' string with no ORDER BY.
		If ListOrder.Count > 0 Then
			sSep = " ORDER BY "
		End If
			Dim oOrderAttribute As vwDiscrepancyDataAdapter.OrderAttribute
			For Each oOrderAttribute In ListOrder
				If oOrderAttribute.OrderAttributeAscending = AscendingOrder Then
					sOrderStr += sSep & " " & oOrderAttribute.OrderAttributeString
				Else
					sOrderStr += sSep & " " & oOrderAttribute.OrderAttributeString & " DESC"
				End If
				' Every entry after the first is separated by a comma instead of the ORDER BY
				' keyword.
				sSep = ", "
			Next oOrderAttribute
		GetOrderString = sOrderStr
	End Function
	
	#Region "Methods "
	''' <summary>
	''' The setter discards its value, so the getter always reports Passthrough; the same holds for
	''' MissingSchemaAction with Ignore.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set
		End Set
	End Property
	
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set
		End Set
	End Property
	
	''' <summary>
	''' Each call returns a new, empty collection; rows are written by column name straight into the
	''' typed table, not through mappings.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property
	
	''' <summary>
	''' Loads no schema from the database; it returns an array holding the tables already present in
	''' the given set.
	''' </summary>
	Public Overridable Function FillSchema(dataSet As System.Data.DataSet, schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function
		
	''' <summary>
	''' Writing back is not supported; any call raises InvalidOperationException.
	''' </summary>
	Public Overridable Function Update(dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New System.InvalidOperationException
	End Function
	
	''' <summary>
	''' Built on first use from the SqlClient provider factory, with names lacking the @ prefix, and
	''' cached in fillDataParameters. Values a caller sets on the returned parameters are what the
	''' Fill overloads without filter arguments use.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
				Dim dbProviderFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim intLocationIDParam As System.Data.Common.DbParameter = dbProviderFactory.CreateParameter
				intLocationIDParam.ParameterName = "intLocationID"
				intLocationIDParam.DbType = System.Data.DbType.Int32
				Dim strDiscrepancyAssetNoParam As System.Data.Common.DbParameter = dbProviderFactory.CreateParameter
				strDiscrepancyAssetNoParam.ParameterName = "strDiscrepancyAssetNo"
				strDiscrepancyAssetNoParam.DbType = System.Data.DbType.String
				Dim strStatusDescriptionParam As System.Data.Common.DbParameter = dbProviderFactory.CreateParameter
				strStatusDescriptionParam.ParameterName = "strStatusDescription"
				strStatusDescriptionParam.DbType = System.Data.DbType.String
			fillDataParameters = New System.Data.Common.DbParameter() {intLocationIDParam, strDiscrepancyAssetNoParam, strStatusDescriptionParam}
		End If
		Return fillDataParameters
	End Function

	''' <summary>
	''' Ensures the cached array exists, then stores the arguments by position: 0 location, 1 asset
	''' number, 2 status description.
	''' </summary>
	Private Sub SetFillParameters(intLocationID As Integer, strDiscrepancyAssetNo As String, strStatusDescription As String)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = intLocationID
		fillDataParameters(1).Value = strDiscrepancyAssetNo
		fillDataParameters(2).Value = strStatusDescription
	End Sub

	''' <summary>
	''' Returns 0 whatever the number of rows loaded; the rows are found in dataSet.eaDiscrepancy.
	''' </summary>
	Public Overridable Function Fill(dataSet As vwDiscrepancyDataSet, intLocationID As Integer, strDiscrepancyAssetNo As String, strStatusDescription As String) As Integer Implements IvwDiscrepancyDataAdapter.Fill
		Initialize()
		' Runs after Initialize, so a transaction taken from the thread slot is already in
		' daCurrentTransaction when the connection is obtained.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwDiscrepancySet = dataSet
		SetFillParameters(intLocationID, strDiscrepancyAssetNo, strStatusDescription)
		AV8intLoca = intLocationID
		AV9strDisc = strDiscrepancyAssetNo
		AV10strSta = strStatusDescription
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
		Try
			' A maxRows of -1 selects the unpaged query, and the read loop's i <> maxRows test
			' never stops it, so every matching row is loaded.
			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
		
	''' <summary>
	''' Same steps as Fill, but executePrivate receives the page bounds; startRow is zero-based.
	''' </summary>
	Public Overridable Function FillPage(dataSet As vwDiscrepancyDataSet, intLocationID As Integer, strDiscrepancyAssetNo As String, strStatusDescription As String, startRow As Integer, maxRows As Integer) As Integer Implements IvwDiscrepancyDataAdapter.FillPage
		Initialize()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		vwDiscrepancySet = dataSet
		SetFillParameters(intLocationID, strDiscrepancyAssetNo, strStatusDescription)
		AV8intLoca = intLocationID
		AV9strDisc = strDiscrepancyAssetNo
		AV10strSta = strStatusDescription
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
	''' Also stores the arguments in the cached parameters, so a later Fill without filter arguments
	''' reuses them. The data store is disposed when it finishes.
	''' </summary>
	Public Overridable Function GetRecordCount(intLocationID As Integer, strDiscrepancyAssetNo As String, strStatusDescription As String) As Integer Implements IvwDiscrepancyDataAdapter.GetRecordCount
		Try
			SetFillParameters(intLocationID, strDiscrepancyAssetNo, strStatusDescription)
			Return GetInternalRecordCount(intLocationID, strDiscrepancyAssetNo, strStatusDescription)
		Finally
			Cleanup()
		End Try
	End Function
		
	''' <summary>
	''' Counts rows over the same joins and parameter conditions as executePrivate, but with the
	''' alias T1 and without filterString or ordering.
	''' </summary>
	Private Function GetInternalRecordCount(intLocationID As Integer, strDiscrepancyAssetNo As String, strStatusDescription As String) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Dim sWhere As String = " WHERE (T1.[LocationID] = "& _ 
"@intLocationID) AND (T1.[DiscrepancyAssetNo] like '%' + @strDiscrepancyAssetNo + '%') AND (T3.[DiscrepancyStatusDescription] like '%' + @strStatusDescription + '%')"
		scmdbuf = "SELECT COUNT(*) FROM (([eaDiscrepancy] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID]"& _ 
" = T1.[LocationID]) INNER JOIN [DiscrepancyStatus] T3 ON T3.[DiscrepancyStatusID] = T1.[Discrepancy"& _ 
"StatusID])" & sWhere & "  "
		cmeaDiscrepancySelect1 = connDefault.GetCommand(scmdbuf, False)
			' Parameters are added only while the command has none, so a command that already
			' carries them does not receive duplicates.
			If cmeaDiscrepancySelect1.IDbCommand.Parameters.Count() = 0 Then
				cmeaDiscrepancySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", System.Data.DbType.Int32))
				cmeaDiscrepancySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDiscrepancyAssetNo", System.Data.DbType.String, 50))
				cmeaDiscrepancySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatusDescription", System.Data.DbType.String, 50))
			End If
		' Trailing spaces are removed and the text is padded with % to the 50-character parameter
		' size. "AB " becomes "AB" followed by 48 %, and these act as LIKE wildcards inside the
		' '%' + ... + '%' pattern.
		lV9strDisc = StringUtil.PadRight(StringUtil.RTrim(strDiscrepancyAssetNo), 50, "%")
		lV10strSta = StringUtil.PadRight(StringUtil.RTrim(strStatusDescription), 50, "%")
		cmeaDiscrepancySelect1.SetParameter(0, intLocationID)
		cmeaDiscrepancySelect1.SetParameter(1, lV9strDisc)
		cmeaDiscrepancySelect1.SetParameter(2, lV10strSta)
		cmeaDiscrepancySelect1.ErrorMask = (cmeaDiscrepancySelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound)
		eaDiscrepancySelect1 = cmeaDiscrepancySelect1.FetchData()
		' A NULL count is read as 0.
		If eaDiscrepancySelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
				m_RecordCount = eaDiscrepancySelect1.GetInt32(0)
		End If
		eaDiscrepancySelect1.Close()
				Return m_RecordCount
	End Function
		
	''' <summary>
	''' A data set that is not of the typed class is filled through a new typed set and then merged
	''' into the caller's set; in that case 0 is returned.
	''' </summary>
	Public Overridable Function Fill(dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwDiscrepancyDataAdapter.Fill
			vwDiscrepancySet = TryCast(dataSet, vwDiscrepancyDataSet)
			Dim rows As Integer = 0

			If Not vwDiscrepancySet Is Nothing Then
				' Passing the typed variable selects the typed overload, which takes its filter
				' values from the cached parameters.
				rows = Fill(vwDiscrepancySet)
			Else
				vwDiscrepancySet = New vwDiscrepancyDataSet

				Fill(vwDiscrepancySet)
				dataSet.Merge(vwDiscrepancySet)
				rows = 0
			End If

			Return rows
	End Function

	Public Overridable Function FillPage(dataSet As System.Data.DataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwDiscrepancyDataAdapter.FillPage
			vwDiscrepancySet = TryCast(dataSet, vwDiscrepancyDataSet)
			Dim rows As Integer = 0

			If Not vwDiscrepancySet Is Nothing Then
				rows = FillPage(vwDiscrepancySet, startRow, maxRows)
			Else
				vwDiscrepancySet = New vwDiscrepancyDataSet

				FillPage(vwDiscrepancySet, startRow, maxRows)
				dataSet.Merge(vwDiscrepancySet)
				rows = 0
			End If

			Return rows
	End Function

	''' <summary>
	''' Requires fillDataParameters to exist, from an earlier filtered fill, GetRecordCount or
	''' GetFillParameters call; otherwise ArgumentException is raised. Location is re-parsed from
	''' the stored value's text.
	''' </summary>
	Public Overridable Function Fill(dataSet As vwDiscrepancyDataSet) As Integer Implements IvwDiscrepancyDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function
	
	Public Overridable Function FillPage(dataSet As vwDiscrepancyDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwDiscrepancyDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, startRow, maxRows)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function
	
	''' <summary>
	''' Builds the SQL for the requested range, binds the stored arguments, and turns each fetched
	''' row into a typed row, stopping after maxRows rows when maxRows is not negative.
	''' </summary>
	Public Sub executePrivate(startRow As Integer, maxRows As Integer)
			' filterString is inserted before the fixed conditions, so its text must join
			' correctly with the parenthesised condition that follows.
			m_WhereString = " WHERE " & filterString & "  (TM1.[LocationID] = @intLocationID) AND (TM1.[DiscrepancyA"& _ 
"ssetNo] like '%' + @strDiscrepancyAssetNo + '%') AND (T3.[DiscrepancyStatusDescription] like '%' + "& _ 
"@strStatusDescription + '%')"
		If maxRows >= 0 Then
			' The first page needs only TOP n. For example, startRow 0 with maxRows 10 produces
			' SELECT TOP 10 followed by the normal ORDER BY.
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[DiscrepancyID], TM1.[LocationID], T2.[SiteID], TM1.[DiscrepancyStatusID]" & _ 
", TM1.[DiscrepancyA" & _ 
"ssetNo], T3.[DiscrepancyStatusDescription]  FROM (([eaDiscrepancy] TM1 INNER JOIN [eaLocation] T2" & _ 
" ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [DiscrepancyStatus] T3 ON T3.[DiscrepancyStatusI"& _ 
"D] = TM1.[DiscrepancyStatusID])" & m_WhereString & orderString & ""
			Else
				If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, Globalization.CultureInfo.CurrentCulture) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' Later pages number rows with ROW_NUMBER over orderString and keep one range;
				' startRow 20 with maxRows 10 gives BETWEEN 21 AND 30. This relies on Order having
				' at least one attribute, since orderString supplies the ORDER BY inside OVER.
				scmdbuf = " SELECT * FROM ( SELECT  TM1.[DiscrepancyID], TM1.[LocationID], T2.[SiteID], TM1.[Discr"& _ 
"epancyStatusID], TM1.[DiscrepancyAssetNo], T3.[DiscrepancyStatusDescription], ROW_NUMBER() OVER " & " ( " & orderString & " ) AS DK_PAGENUM   FROM (([eaDiscrepancy] TM1 INNER JOIN [eaL"& _ 
"ocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [DiscrepancyStatus] T3 ON T3.[Discrep"& _ 
"ancyStatusID] = TM1.[DiscrepancyStatusID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

			End If
		Else
				' A negative maxRows means no paging: the full result in the requested order.
				scmdbuf = "SELECT TM1.[DiscrepancyID], TM1.[LocationID], T2.[SiteID], TM1.[DiscrepancyStatusID]" & _ 
", TM1.[DiscrepancyA" & _ 
"ssetNo], T3.[DiscrepancyStatusDescription] FROM (([eaDiscrepancy] TM1 INNER JOIN [eaLocation] T2"& _ 
" ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [DiscrepancyStatus] T3 ON T3.[DiscrepancyStatusI"& _ 
"D] = TM1.[DiscrepancyStatusID])" & m_WhereString & orderString & " "
		End If
		cmeaDiscrepancySelect2 = connDefault.GetCommand(scmdbuf, False)
				If cmeaDiscrepancySelect2.IDbCommand.Parameters.Count() = 0 Then
					cmeaDiscrepancySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", System.Data.DbType.Int32))
					cmeaDiscrepancySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDiscrepancyAssetNo", System.Data.DbType.String, 50))
					cmeaDiscrepancySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatusDescription", System.Data.DbType.String, 50))
				End If
		' Same padding as in GetInternalRecordCount, but applied to the stored fields rather than
		' to method arguments.
		lV9strDisc = StringUtil.PadRight(StringUtil.RTrim(AV9strDisc), 50, "%")
		lV10strSta = StringUtil.PadRight(StringUtil.RTrim(AV10strSta), 50, "%")
		cmeaDiscrepancySelect2.SetParameter(0, AV8intLoca)
		cmeaDiscrepancySelect2.SetParameter(1, lV9strDisc)
		cmeaDiscrepancySelect2.SetParameter(2, lV10strSta)
		cmeaDiscrepancySelect2.ErrorMask = (cmeaDiscrepancySelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound)
		eaDiscrepancySelect2 = cmeaDiscrepancySelect2.FetchData()
		Dim i As Integer = 0
		' The current row is read before Read is called, so the loop relies on FetchData leaving
		' the reader on the first row with HasMoreRows set. A maxRows of 0 stops before any row is
		' read.
		While ((cmeaDiscrepancySelect2.HasMoreRows) AndAlso (i <> maxRows))
			m_DiscrepancyID = dsDefault.Db.GetInt64(eaDiscrepancySelect2, 0, m__DiscrepancyIDIsNull)
			m_LocationID = dsDefault.Db.GetInt64(eaDiscrepancySelect2, 1, m__LocationIDIsNull)
			m_SiteID = dsDefault.Db.GetInt64(eaDiscrepancySelect2, 2, m__SiteIDIsNull)
					m_DiscrepancyStatusID = dsDefault.Db.GetInt64(eaDiscrepancySelect2, 3, m__DiscrepancyStatusIDIsNull)
					m_DiscrepancyAssetNo = dsDefault.Db.GetString(eaDiscrepancySelect2, 4, m__DiscrepancyAssetNoIsNull)
					m_DiscrepancyStatusDescription = dsDefault.Db.GetString(eaDiscrepancySelect2, 5, m__DiscrepancyStatusDescriptionIsNull)
					m_SiteID = dsDefault.Db.GetInt64(eaDiscrepancySelect2, 2, m__SiteIDIsNull)
					m_DiscrepancyStatusDescription = dsDefault.Db.GetString(eaDiscrepancySelect2, 5, m__DiscrepancyStatusDescriptionIsNull)
				' Each row is created from the typed table, so the column names used below must
				' exist in that table.
				roweaDiscrepancy = vwDiscrepancySet.eaDiscrepancy.NeweaDiscrepancyRow()
				roweaDiscrepancy("DiscrepancyID") = IIf(m__DiscrepancyIDIsNull, System.Convert.DBNull, m_DiscrepancyID)
				roweaDiscrepancy("LocationID") = IIf(m__LocationIDIsNull, System.Convert.DBNull, m_LocationID)
				roweaDiscrepancy("SiteID") = IIf(m__SiteIDIsNull, System.Convert.DBNull, m_SiteID)
				roweaDiscrepancy("DiscrepancyStatusID") = IIf(m__DiscrepancyStatusIDIsNull, System.Convert.DBNull, m_DiscrepancyStatusID)
				roweaDiscrepancy("DiscrepancyAssetNo") = IIf(m__DiscrepancyAssetNoIsNull, System.Convert.DBNull, m_DiscrepancyAssetNo)
				roweaDiscrepancy("DiscrepancyStatusDescription") = IIf(m__DiscrepancyStatusDescriptionIsNull, System.Convert.DBNull, m_DiscrepancyStatusDescription)
				' Adding the row goes through AddRowEadiscrepancy, which also accepts its changes.
				AddRowEadiscrepancy()
				i = i + 1
			cmeaDiscrepancySelect2.HasMoreRows = eaDiscrepancySelect2.Read()
		End While
		eaDiscrepancySelect2.Close()
		Cleanup()
	End Sub
	
	''' <summary>
	''' Disposes the shared data store; every fill and count path reaches this once it has finished
	''' with the database.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
	''' <summary>
	''' AcceptChanges marks each loaded row as Unchanged, so the set holds no pending inserts after
	''' a fill.
	''' </summary>
	Private Sub AddRowEadiscrepancy()
		vwDiscrepancySet.eaDiscrepancy.AddeaDiscrepancyRow(roweaDiscrepancy)
		roweaDiscrepancy.AcceptChanges()
	End Sub
	#End Region 'Methods
	
	''' <summary>
	''' Setting the filter also recomputes filterString through QueryHelper; reading it returns the
	''' raw text.
	''' </summary>
	Public Property Filter() As String Implements IvwDiscrepancyDataAdapter.Filter
		Get
			Filter = filterCondition
		End Get
		Set(Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	
	''' <summary>
	''' The Order setter replaces the whole list, so the default single LocationID ascending entry
	''' lasts only until a caller assigns a new list.
	''' </summary>
	Private Sub Init_order_Eadiscrepancy()
		Order = New System.Collections.ArrayList
		Order.Add(New vwDiscrepancyDataAdapter.OrderAttribute(vwDiscrepancyDataAdapter.Attribute.LocationID, true))
	End Sub
	
	''' <summary>
	''' Returns the aliased column expression used in ORDER BY, indexed by the enum's numeric value.
	''' </summary>
	Public Shared Function GetAttributeName(attributeItem As vwDiscrepancyDataAdapter.Attribute) As String
		Return attributeNames(attributeItem)
	End Function
	
	#Region "Nested classes"
	''' <summary>
	''' One sort key: the attribute, its direction, and the column text looked up once at
	''' construction from attributeNames.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As vwDiscrepancyDataAdapter.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(attributeName As vwDiscrepancyDataAdapter.Attribute, ascending As Boolean)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = ascending
			Me.OrderAttributeString = vwDiscrepancyDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(attributeName As vwDiscrepancyDataAdapter.Attribute)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = true
			Me.OrderAttributeString = vwDiscrepancyDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub
	End Class
	
	''' <summary>
	''' The values are indexes into attributeNames, so the two must stay in the same order.
	''' </summary>
	Public enum Attribute
		DiscrepancyID = 0
		LocationID = 1
		SiteID = 2
		DiscrepancyStatusID = 3
		DiscrepancyAssetNo = 4
		DiscrepancyStatusDescription = 5
	End Enum
		
	''' <summary>
	''' Aliases match executePrivate's query (TM1, T2, T3); they do not match the T1 alias of the
	''' count query.
	''' </summary>
	Private Shared attributeNames() As String = New String() { _
	"TM1.[DiscrepancyID]", _
	"TM1.[LocationID]", _
	"T2.[SiteID]", _
	"TM1.[DiscrepancyStatusID]", _
	"TM1.[DiscrepancyAssetNo]", _
	"T3.[DiscrepancyStatusDescription]"}

	#End Region 'Nested classes
	
	#Region "dsDefault"

	''' <summary>
	''' One data store per adapter instance, using the SQL Server handler, the configured connection
	''' string and the named transaction slot; Cleanup disposes it after each operation.
	''' </summary>
	Private dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As Deklarit.Data.ReadWriteConnection
		'Used to execute the eaDiscrepancySelect1 SELECT
	Private cmeaDiscrepancySelect1 As Deklarit.Data.ReadWriteCommand
	Private eaDiscrepancySelect1 As System.Data.IDataReader
		'Used to execute the eaDiscrepancySelect2 SELECT
	Private cmeaDiscrepancySelect2 As Deklarit.Data.ReadWriteCommand
	Private eaDiscrepancySelect2 As System.Data.IDataReader
	''' <summary>
	''' Resets every per-fill field so values from an earlier call cannot carry over into the next
	''' query.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		AV8intLoca = 0
		AV9strDisc = ""
		AV10strSta = ""
		scmdbuf = ""
		m_WhereString = ""
		lV9strDisc = ""
		lV10strSta = ""
		m_RecordCount = 0
		sWhereSep = ""
		m__DiscrepancyIDIsNull = False
		m_DiscrepancyID = 0
		m__LocationIDIsNull = False
		m_LocationID = 0
		m__SiteIDIsNull = False
		m_SiteID = 0
		m__DiscrepancyStatusIDIsNull = False
		m_DiscrepancyStatusID = 0
		m__DiscrepancyAssetNoIsNull = False
		m_DiscrepancyAssetNo = ""
		m__DiscrepancyStatusDescriptionIsNull = False
		m_DiscrepancyStatusDescription = ""
		' When no transaction was assigned, the one stored in the thread's named data slot is
		' used, letting fills take part in a transaction opened elsewhere on the same thread.
		If Transaction Is Nothing Then
			Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)),System.Data.IDbTransaction)
		End If
	End Sub
	#End Region
End Class
