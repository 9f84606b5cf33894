''' <summary>
''' Runs read-only queries over the asset-type table, joined to its company and category, and copies
''' the results into the eaAssetType table of a typed sAssetTypeDataSet. Three text filters
''' (supplier name, category description, type name) are matched with LIKE against the joined
''' columns. Each Fill or FillPage call follows the same order: Initialize resets the scratch fields
''' and picks up a transaction, a connection is taken from the DataStore, the filter values and
''' order strings are stored in fields, executePrivate builds and runs the SQL, and Cleanup disposes
''' the DataStore. Paged reads first count the matching rows through GetInternalRecordCount. The
''' Order list and the Filter property shape the generated SQL text, and the fill parameters are
''' kept between calls.
''' </summary>
Public Class sAssetTypeDataAdapter
    Implements System.Data.IDataAdapter
    Implements IsAssetTypeDataAdapter

#Region "Variables Declaration"

''' <summary>
''' The typed dataset that the current fill writes into; AddRowEaassettype adds each new row to its
''' eaAssetType table.
''' </summary>
Dim sAssetTypeSet As sAssetTypeDataSet


''' <summary>
''' Transaction that GetReadWriteConnection enlists in; if it is Nothing when a fill starts,
''' Initialize tries to load one from the thread's named data slot.
''' </summary>
Dim daCurrentTransaction As System.Data.IDbTransaction
Public Property Transaction() As System.Data.IDbTransaction
    Get
        Return daCurrentTransaction
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
        daCurrentTransaction = Value
    End Set
End Property

''' <summary>
''' filterCondition holds the raw text given to Filter, and filterString is the QueryHelper form of
''' it that executePrivate places straight after WHERE.
''' </summary>
Dim filterCondition, filterString, filterStringCond As String

Dim orderString, reverseOrderString As String
Dim orderArray As ArrayList

''' <summary>
''' Built lazily by GetFillParameters and filled by SetFillParameters, in the fixed order 0
''' supplier, 1 category, 2 type name; the overloads without filter arguments read their values back
''' from here.
''' </summary>
Dim fillDataParameters() As System.Data.Common.DbParameter

Dim roweaAssetType As sAssetTypeDataSet.eaAssetTypeRow

Dim m_RecordCount, m_TopRowCount, m_AssetTypeLength, m_AssetTypeWidth, m_AssetTypeHeight, m_AssetTypeWeight, m_AssetTypeCheckoutLength, m_AssetManufacturerID As Integer
Dim m_AssetTypeID, m_AssetCategoryID, m_CompanyID As Long
Dim scmdbuf As String
Dim m_WhereString As String

Dim sWhereSep As String

''' <summary>
''' Null flags written by each Db.Get* read in executePrivate; when a flag is True, the matching row
''' column is set to DBNull instead of the scratch value.
''' </summary>
Dim m__AssetTypeIDIsNull, m__AssetTypeNameIsNull, m__AssetTypeDescriptionIsNull As Boolean
Dim m__AssetTypeModelIsNull, m__AssetTypeLengthIsNull, m__AssetTypeWidthIsNull As Boolean
Dim m__AssetTypeHeightIsNull, m__AssetTypeWeightIsNull, m__AssetTypeCheckoutLengthIsNull As Boolean
Dim m__AssetCategoryIDIsNull, m__AssetManufacturerIDIsNull, m__CompanyIDIsNull As Boolean
Dim m__AssetCategoryDescriptionIsNull, m__CompanyNameIsNull As Boolean

''' <summary>
''' The AV fields keep the raw filter arguments of the current fill so that executePrivate and its
''' paging count use the same values; the lV fields hold their %-padded forms that are sent as
''' parameters.
''' </summary>
Dim AV8strSupp, AV9strCate, AV10strTyp As String

Dim lV8strSupp, lV9strCate, lV10strTyp As String
Dim m_AssetTypeName, m_AssetTypeDescription, m_AssetTypeModel As String
Dim m_AssetCategoryDescription, m_CompanyName As String

#End Region ' Variables Declaration

Private dsDefault As Deklarit.Data.DataStore
Private resourceManager As System.Resources.ResourceManager

''' <summary>
''' Column expressions indexed by the integer value of the Attribute enum, so their order must stay
''' in step with that enum; they use the TM1 alias of the data query.
''' </summary>
Private Shared attributeNames() As String = { _
    "TM1.[AssetTypeID]", _
    "TM1.[AssetTypeName]", _
    "TM1.[AssetTypeDescription]", _
    "TM1.[AssetTypeModel]", _
    "TM1.[AssetTypeLength]", _
    "TM1.[AssetTypeWidth]", _
    "TM1.[AssetTypeHeight]", _
    "TM1.[AssetTypeWeight]", _
    "TM1.[AssetTypeCheckoutLength]", _
    "TM1.[AssetCategoryID]", _
    "TM1.[AssetManufacturerID]", _
    "TM1.[CompanyID]" _
}

Private resourceManagerTables As System.Resources.ResourceManager

Private connDefault As Deklarit.Data.ReadWriteConnection


''' <summary>
''' The first command and reader pair serves the COUNT query of GetInternalRecordCount, and the
''' second pair serves the row query of executePrivate.
''' </summary>
Private cmeaAssetTypeSelect1 As Deklarit.Data.ReadWriteCommand
Private eaAssetTypeSelect1 As System.Data.IDataReader

Private cmeaAssetTypeSelect2 As Deklarit.Data.ReadWriteCommand
Private eaAssetTypeSelect2 As System.Data.IDataReader

Public Sub New()
    MyBase.New()

    ' Every query goes through this store, which uses the SQL Server 2005 handler and the
    ' SqlClient provider with the configured connection string and transaction slot name.
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
        "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)

    Init_order_Eaassettype()

    ' These order strings come from the empty list set just above, so they are empty here; Fill
    ' and FillPage rebuild them from Order on every call, which lets later changes to Order take
    ' effect.
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)

End Sub

''' <summary>
''' One ORDER BY term: the enum member picks the column, and the SQL text is resolved once, when the
''' object is built.
''' </summary>
Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String


    Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        ' Casting the enum to Integer indexes attributeNames, so a value outside the enum's range
        ' throws IndexOutOfRangeException.
        Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
    End Sub

    Public Sub New(ByVal orderAttributeName As Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
    End Sub
End Class

Public Property Order() As ArrayList
    Get
        Return orderArray
    End Get
    Set(ByVal Value As ArrayList)
        orderArray = Value
    End Set
End Property


''' <summary>
''' Turns a list of OrderAttribute items into an ORDER BY clause; an empty list gives "", and a
''' Nothing list throws at Count.
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim strReturn, sListSep As String

    Dim orderItem As OrderAttribute

    strReturn = ""
    sListSep = ""
    If ListOrder.Count > 0 Then
        sListSep = " ORDER BY "
    End If

    ' Each item must be an OrderAttribute, or the For Each cast fails. For example, [AssetTypeName
    ' ascending, AssetTypeID descending] gives " ORDER BY  TM1.[AssetTypeName],  TM1.[AssetTypeID]
    ' DESC" when AscendingOrder is True, and the flipped directions when it is False.
    For Each orderItem In ListOrder
        ' An item is written without DESC when its own direction equals the requested one, so
        ' passing False reverses every term of the list.
        If orderItem.OrderAttributeAscending = AscendingOrder Then
            strReturn &= sListSep & " " & orderItem.OrderAttributeString
        Else
            strReturn &= sListSep & " " & orderItem.OrderAttributeString & " DESC"
        End If
        ' After the first term, the separator changes from ORDER BY to a comma.
        sListSep = ", "
    Next

    Return strReturn
End Function

Public Enum Attribute
    AssetTypeID = 0 ' AssetTypeID 
    AssetTypeName
    AssetTypeDescription
    AssetTypeModel
    AssetTypeLength
    AssetTypeWidth
    AssetTypeHeight
    AssetTypeWeight
    AssetTypeCheckoutLength
    AssetCategoryID
    AssetManufacturerID
    CompanyID
End Enum

#Region "DataAdapter"
' DataAdapter implementation follows.

Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
        ' The getter always reports Passthrough, and the setter discards whatever value it is
        ' given.
        Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
        ' A no-op
    End Set
End Property

Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
        ' The getter always reports Ignore, and the setter discards whatever value it is given.
        Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
        ' A no-op
    End Set
End Property

Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
        ' Returns a new empty collection on each access, so mappings added to it are not kept.
        Return New System.Data.Common.DataTableMappingCollection()
    End Get
End Property

''' <summary>
''' Does not query the database; it copies the dataset's existing tables into an array and returns
''' that array.
''' </summary>
Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
    Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable

    dataSet.Tables.CopyTo(dataTables, 0)

    Return dataTables
End Function

''' <summary>
''' The adapter is read-only, so every Update call throws.
''' </summary>
Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
    ' No update method 
    Throw New System.InvalidOperationException()
End Function

''' <summary>
''' Created once through the SqlClient factory; these parameters only carry the three filter values,
''' and the commands build their own @-named parameters.
''' </summary>
Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
        Dim dbProvider As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

        Dim recordCountParameter As System.Data.Common.DbParameter = dbProvider.CreateParameter()
        recordCountParameter.ParameterName = "strSupplierName"
        recordCountParameter.DbType = DbType.String

        Dim recordCountParameter1 As System.Data.Common.DbParameter = dbProvider.CreateParameter()
        recordCountParameter1.ParameterName = "strCategoryDescription"
        recordCountParameter1.DbType = DbType.String

        Dim recordCountParameter2 As System.Data.Common.DbParameter = dbProvider.CreateParameter()
        recordCountParameter2.ParameterName = "strTypeName"
        recordCountParameter2.DbType = DbType.String

        fillDataParameters = New System.Data.Common.DbParameter() {recordCountParameter, recordCountParameter1, recordCountParameter2}
    End If
    Return fillDataParameters
End Function

''' <summary>
''' Creates the parameter array on first use and writes the values on every call.
''' </summary>
Private Overloads Sub SetFillParameters(ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String)
    If fillDataParameters Is Nothing Then
        GetFillParameters()
    End If
    fillDataParameters(0).Value = strSupplierName
    fillDataParameters(1).Value = strCategoryDescription
    fillDataParameters(2).Value = strTypeName


End Sub

#End Region

#Region "Created Methods"

''' <summary>
''' Reads all matching rows: executePrivate(0, -1) takes the unpaged branch. The result is always 0
''' and not the row count.
''' </summary>
Public Overridable Overloads Function Fill(ByVal dataSet As sAssetTypeDataSet, ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As Integer Implements IsAssetTypeDataAdapter.Fill

    Initialize()

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    sAssetTypeSet = dataSet

    SetFillParameters(strSupplierName, strCategoryDescription, strTypeName)

    AV8strSupp = strSupplierName


    AV9strCate = strCategoryDescription


    AV10strTyp = strTypeName


    ' Rebuilt here so that the SQL uses the current contents of Order.
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
    Try
        executePrivate(0, System.Convert.ToInt32(-1))
    Finally
        Cleanup()
    End Try
    Return 0
End Function

''' <summary>
''' Same sequence as Fill, but passes startRow and maxRows to executePrivate; it also always returns
''' 0.
''' </summary>
Public Overridable Overloads Function FillPage(ByVal dataSet As sAssetTypeDataSet, ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetTypeDataAdapter.FillPage

    Initialize()

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    sAssetTypeSet = dataSet

    SetFillParameters(strSupplierName, strCategoryDescription, strTypeName)

    AV8strSupp = strSupplierName


    AV9strCate = strCategoryDescription


    AV10strTyp = strTypeName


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
''' Does not call Initialize, so it uses whatever Transaction is already set. It also refreshes
''' fillDataParameters, so a later Fill without filter arguments reuses these filters.
''' </summary>
Public Overridable Function GetRecordCount(ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As Integer Implements IsAssetTypeDataAdapter.GetRecordCount
    Try
        SetFillParameters(strSupplierName, strCategoryDescription, strTypeName)
        Return GetInternalRecordCount(strSupplierName, strCategoryDescription, strTypeName)
    Finally
        Cleanup()
    End Try
End Function

''' <summary>
''' Counts the rows that pass the three LIKE filters across the same inner joins as the data query,
''' so asset types without a matching company or category are not counted. executePrivate uses this
''' count to size a page.
''' </summary>
Private Function GetInternalRecordCount(ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As Integer


    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    ' Each parameter is wrapped in % on both sides, so a value matches anywhere inside the column
    ' text.
    Dim whereString As String = " WHERE (T2.[CompanyName] like '%' + @strSupplierName + '%') AND (T3.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T1.[AssetTypeName] like '%' + @strTypeName + '%')"

    scmdbuf = "SELECT COUNT(*) FROM (([eaAssetType] T1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = T1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = T1.[AssetCategoryID])" & whereString & "  "
    cmeaAssetTypeSelect1 = connDefault.GetCommand(scmdbuf, False)

    ' Adds the three parameters only when the command has none yet, so they are never added twice
    ' to a command that already has them.
    If cmeaAssetTypeSelect1.IDbCommand.Parameters.Count = 0 Then

        cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSupplierName", DbType.String, 50))
        cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
        cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strTypeName", DbType.String, 50))

    End If


    ' RTrim and then pad with % to 50 characters, the declared parameter size. For example, "Acme"
    ' becomes "Acme" followed by 46 % signs, which still matches any text that contains "Acme".
    lV8strSupp = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSupplierName), 50, "%")


    lV9strCate = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strCategoryDescription), 50, "%")


    lV10strTyp = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strTypeName), 50, "%")


    cmeaAssetTypeSelect1.SetParameter(0, lV8strSupp)
    cmeaAssetTypeSelect1.SetParameter(1, lV9strCate)
    cmeaAssetTypeSelect1.SetParameter(2, lV10strTyp)
    ' Adds SQLSTATE 22012 (division by zero) to the command's error mask.
    cmeaAssetTypeSelect1.ErrorMask = cmeaAssetTypeSelect1.ErrorMask Or Deklarit.Data.ErrorMask.SqlState22012
    eaAssetTypeSelect1 = cmeaAssetTypeSelect1.FetchData()

    ' A NULL count is treated as 0; otherwise the first column is read as Int32.
    If eaAssetTypeSelect1.IsDBNull(0) Then
        m_RecordCount = 0
    Else
        m_RecordCount = eaAssetTypeSelect1.GetInt32(0)
    End If
    eaAssetTypeSelect1.Close()

    Return m_RecordCount

End Function

#End Region


''' <summary>
''' A typed dataset goes to the overload that reuses the stored fill parameters. Any other DataSet
''' is filled through a new typed set, which is then merged into it, and the result is 0.
''' </summary>
Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsAssetTypeDataAdapter.Fill


    sAssetTypeSet = TryCast(dataSet, sAssetTypeDataSet)
    If Not sAssetTypeSet Is Nothing Then
        Return Fill(sAssetTypeSet)
    Else
        sAssetTypeSet = New sAssetTypeDataSet()
        Fill(sAssetTypeSet)
        dataSet.Merge(sAssetTypeSet)
        Return 0
    End If
End Function

''' <summary>
''' Same dispatch as Fill(DataSet): a typed set is paged directly, and any other set receives a
''' merged copy of the page.
''' </summary>
Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetTypeDataAdapter.FillPage

    sAssetTypeSet = TryCast(dataSet, sAssetTypeDataSet)
    If Not sAssetTypeSet Is Nothing Then
        Return FillPage(sAssetTypeSet, startRow, maxRows)
    Else
        sAssetTypeSet = New sAssetTypeDataSet()
        FillPage(sAssetTypeSet, startRow, maxRows)
        dataSet.Merge(sAssetTypeSet)
        Return 0
    End If
End Function

''' <summary>
''' Needs fillDataParameters from an earlier typed Fill, FillPage, GetRecordCount or
''' GetFillParameters call; if the array has not been created, it throws ArgumentException.
''' </summary>
Public Overridable Overloads Function Fill(ByVal dataSet As sAssetTypeDataSet) As Integer Implements IsAssetTypeDataAdapter.Fill
    If Not fillDataParameters Is Nothing Then
        Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString())

    Else
        Throw New System.ArgumentException()
    End If
    Return 0
End Function

''' <summary>
''' Uses the stored fill parameters in the same way as the typed Fill overload, and throws
''' ArgumentException if they were never created.
''' </summary>
Public Overridable Overloads Function FillPage(ByVal dataSet As sAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsAssetTypeDataAdapter.FillPage
    If Not fillDataParameters Is Nothing Then
        FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), startRow, maxRows)

    Else
        Throw New System.ArgumentException()
    End If
    Return 0
End Function
''' <summary>
''' Chooses one of three SQL forms from startRow and maxRows: a negative maxRows reads every match,
''' startRow 0 uses TOP maxRows, and any other start uses nested TOP and NOT IN subqueries to skip
''' the earlier rows. It then copies each row into the typed table.
''' </summary>
Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

    ' Built on every call; filterString sits directly after WHERE and before the fixed LIKE
    ' conditions.
    m_WhereString = " WHERE " & filterString & "  (T2.[CompanyName] like '%' + @strSupplierName + '%') AND (T3.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (TM1.[AssetTypeName] like '%' + @strTypeName + '%')"

    If maxRows >= 0 Then
        If startRow = 0 Then
            scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID], TM1.[CompanyID], T3.[AssetCategoryDescription], T2.[CompanyName] FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[AssetCategoryID])" & m_WhereString & orderString
        Else
            ' m_WhereString always begins with " WHERE ", so it never trims to "", and the
            ' separator is always " AND ".
            If m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c}) Then
                sWhereSep = " WHERE "
            Else
                sWhereSep = " AND "
            End If

            ' Opens the count through connDefault again, using the same raw filter values held in
            ' the AV fields.
            Dim recordCount As Integer = GetInternalRecordCount(AV8strSupp, AV9strCate, AV10strTyp)

            ' Rows left for this page. For example, a count of 25 with startRow 20 and maxRows 10
            ' gives 25 >= 30 False, then 25 >= 20 True, so 5 rows; a count of 15 gives 0.
            m_TopRowCount = IIf(recordCount >= (startRow + maxRows), maxRows, IIf(recordCount >= startRow, recordCount - startRow, 0))

            If m_TopRowCount = 0 Then
                ' Nothing lies beyond startRow, so the method returns before building a query and
                ' leaves the table unchanged.
                Exit Sub
            End If

            ' The inner query takes the first startRow AssetTypeIDs in the current order, the
            ' middle query takes the next maxRows IDs that are not among them, and the outer query
            ' loads those rows again in the same order. This relies on AssetTypeID identifying one
            ' row.
            scmdbuf = "SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID], TM1.[CompanyID], T3.[AssetCategoryDescription], T2.[CompanyName] FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[AssetCategoryID]) WHERE TM1.[AssetTypeID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[AssetTypeID]  FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[AssetCategoryID])" & m_WhereString & sWhereSep & "TM1.[AssetTypeID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[AssetTypeID]  FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[AssetCategoryID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString

        End If
    Else
        scmdbuf = "SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID], TM1.[CompanyID], T3.[AssetCategoryDescription], T2.[CompanyName] FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[AssetCategoryID])" & m_WhereString & orderString & " "
    End If

    ' connDefault must already be set, which Fill and FillPage do before they call this method.
    cmeaAssetTypeSelect2 = connDefault.GetCommand(scmdbuf, False)

    If cmeaAssetTypeSelect2.IDbCommand.Parameters.Count = 0 Then
        cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSupplierName", DbType.String, 50))
        cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
        cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strTypeName", DbType.String, 50))

    End If


    ' Same padding as in GetInternalRecordCount, applied here to the stored AV filter values.
    lV8strSupp = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strSupp), 50, "%")


    lV9strCate = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV9strCate), 50, "%")


    lV10strTyp = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV10strTyp), 50, "%")


    cmeaAssetTypeSelect2.SetParameter(0, lV8strSupp)
    cmeaAssetTypeSelect2.SetParameter(1, lV9strCate)
    cmeaAssetTypeSelect2.SetParameter(2, lV10strTyp)
    cmeaAssetTypeSelect2.ErrorMask = cmeaAssetTypeSelect2.ErrorMask Or Deklarit.Data.ErrorMask.SqlState22012
    eaAssetTypeSelect2 = cmeaAssetTypeSelect2.FetchData()

    Dim recordsProcessed As Integer = 0

    ' The loop starts on the row FetchData leaves current, and each pass stores the result of Read
    ' in HasMoreRows. It stops after maxRows rows; with maxRows -1 that count is never reached, so
    ' every row is read.
    While cmeaAssetTypeSelect2.HasMoreRows AndAlso (Not recordsProcessed = maxRows)

        ' Column ordinals follow the SELECT list: 0 to 11 are the TM1 columns, 12 is the category
        ' description and 13 is the company name.
        m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 0, m__AssetTypeIDIsNull)
        m_AssetTypeName = dsDefault.Db.GetString(eaAssetTypeSelect2, 1, m__AssetTypeNameIsNull)

        m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 2, m__AssetTypeDescriptionIsNull)
        m_AssetTypeModel = dsDefault.Db.GetString(eaAssetTypeSelect2, 3, m__AssetTypeModelIsNull)
        m_AssetTypeLength = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 4, m__AssetTypeLengthIsNull)
        m_AssetTypeWidth = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 5, m__AssetTypeWidthIsNull)
        m_AssetTypeHeight = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 6, m__AssetTypeHeightIsNull)
        m_AssetTypeWeight = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 7, m__AssetTypeWeightIsNull)
        m_AssetTypeCheckoutLength = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 8, m__AssetTypeCheckoutLengthIsNull)

        m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 9, m__AssetCategoryIDIsNull)
        m_AssetManufacturerID = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 10, m__AssetManufacturerIDIsNull)
        m_CompanyID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 11, m__CompanyIDIsNull)
        m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 12, m__AssetCategoryDescriptionIsNull)
        m_CompanyName = dsDefault.Db.GetString(eaAssetTypeSelect2, 13, m__CompanyNameIsNull)


        m_CompanyName = dsDefault.Db.GetString(eaAssetTypeSelect2, 13, m__CompanyNameIsNull)
        m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 12, m__AssetCategoryDescriptionIsNull)

        roweaAssetType = sAssetTypeSet.eaAssetType.NeweaAssetTypeRow()

        ' Each IIf evaluates both branches and returns an Object; the column names must match
        ' those of the typed eaAssetType table.
        roweaAssetType("AssetTypeID") = IIf(m__AssetTypeIDIsNull, DBNull.Value, m_AssetTypeID)
        roweaAssetType("AssetTypeName") = IIf(m__AssetTypeNameIsNull, DBNull.Value, m_AssetTypeName)
        roweaAssetType("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, DBNull.Value, m_AssetTypeDescription)
        roweaAssetType("AssetTypeModel") = IIf(m__AssetTypeModelIsNull, DBNull.Value, m_AssetTypeModel)
        roweaAssetType("AssetTypeLength") = IIf(m__AssetTypeLengthIsNull, DBNull.Value, m_AssetTypeLength)
        roweaAssetType("AssetTypeWidth") = IIf(m__AssetTypeWidthIsNull, DBNull.Value, m_AssetTypeWidth)
        roweaAssetType("AssetTypeHeight") = IIf(m__AssetTypeHeightIsNull, DBNull.Value, m_AssetTypeHeight)
        roweaAssetType("AssetTypeWeight") = IIf(m__AssetTypeWeightIsNull, DBNull.Value, m_AssetTypeWeight)

        roweaAssetType("AssetTypeCheckoutLength") = IIf(m__AssetTypeCheckoutLengthIsNull, DBNull.Value, m_AssetTypeCheckoutLength)
        roweaAssetType("AssetCategoryID") = IIf(m__AssetCategoryIDIsNull, DBNull.Value, m_AssetCategoryID)
        roweaAssetType("AssetManufacturerID") = IIf(m__AssetManufacturerIDIsNull, DBNull.Value, m_AssetManufacturerID)
        roweaAssetType("CompanyID") = IIf(m__CompanyIDIsNull, DBNull.Value, m_CompanyID)


        ' Adds the row and accepts it, so the row does not appear as a pending insert.
        AddRowEaassettype()

        recordsProcessed += 1
        cmeaAssetTypeSelect2.HasMoreRows = eaAssetTypeSelect2.Read()
    End While
    eaAssetTypeSelect2.Close()
    ' Runs on normal exit; the Finally block in Fill and FillPage also calls Cleanup, which covers
    ' the early exit for an empty page.
    Cleanup()
End Sub

#Region "State Management"

''' <summary>
''' Disposes the DataStore created in the constructor.
''' </summary>
Protected Sub Cleanup()
    dsDefault.Dispose()
End Sub

#End Region

Private Sub AddRowEaassettype()

    sAssetTypeSet.eaAssetType.AddeaAssetTypeRow(roweaAssetType)
    ' Sets the row state to Unchanged, so GetChanges on the dataset does not report loaded rows.
    roweaAssetType.AcceptChanges()

End Sub

''' <summary>
''' Setting the property stores the raw condition and its QueryHelper form; the new filter takes
''' effect on the next executePrivate.
''' </summary>
Public Property Filter() As String Implements IsAssetTypeDataAdapter.Filter
    Get
        Return filterCondition
    End Get
    Set(ByVal Value As String)
        filterCondition = Value
        filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
End Property


''' <summary>
''' Starts with an empty list, so no ORDER BY is added until OrderAttribute items are put into
''' Order.
''' </summary>
Private Sub Init_order_Eaassettype()
    Order = New ArrayList

End Sub

''' <summary>
''' Maps an enum value to its TM1 column expression through the same array that OrderAttribute uses.
''' </summary>
Public Shared Function GetAttributeName(ByVal attribute As sAssetTypeDataAdapter.Attribute) As String
    Return attributeNames(CType(attribute, Integer))
End Function

#Region "Helper Methods"

''' <summary>
''' Resets every scratch field that a fill uses, so values from a previous call do not leak into a
''' new fill.
''' </summary>
Private Sub Initialize()

    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

    AV8strSupp = ""


    AV9strCate = ""


    AV10strTyp = ""


    scmdbuf = ""
    m_WhereString = ""
    lV8strSupp = ""
    lV9strCate = ""
    lV10strTyp = ""
    m_RecordCount = 0
    sWhereSep = ""
    m_TopRowCount = 0


    m__AssetTypeIDIsNull = False
    m_AssetTypeID = 0

    m__AssetTypeNameIsNull = False
    m_AssetTypeName = ""

    m__AssetTypeDescriptionIsNull = False
    m_AssetTypeDescription = ""

    m__AssetTypeModelIsNull = False
    m_AssetTypeModel = ""

    m__AssetTypeLengthIsNull = False
    m_AssetTypeLength = 0

    m__AssetTypeWidthIsNull = False
    m_AssetTypeWidth = 0

    m__AssetTypeHeightIsNull = False
    m_AssetTypeHeight = 0

    m__AssetTypeWeightIsNull = False
    m_AssetTypeWeight = 0

    m__AssetTypeCheckoutLengthIsNull = False
    m_AssetTypeCheckoutLength = 0

    m__AssetCategoryIDIsNull = False
    m_AssetCategoryID = 0

    m__AssetManufacturerIDIsNull = False
    m_AssetManufacturerID = 0

    m__CompanyIDIsNull = False
    m_CompanyID = 0

    m__AssetCategoryDescriptionIsNull = False
    m_AssetCategoryDescription = ""

    m__CompanyNameIsNull = False
    m_CompanyName = ""


    ' Only when no transaction was assigned does it read the thread's named data slot; if the slot
    ' is empty, Transaction stays Nothing.
    If Transaction Is Nothing Then

        Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName))

    End If
End Sub

#End Region

End Class
