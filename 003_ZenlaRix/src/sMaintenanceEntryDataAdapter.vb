' Loads assets that are not disposed and are marked maintained into the eaAsset table of an
' sMaintenanceEntryDataSet. Seven text criteria are matched as substrings and the checked-out flag
' exactly, and each asset is joined to its location, site, department, condition, maintenance
' record, type and category. The Fill and FillPage overloads store the criteria in
' fillDataParameters and the AV fields, rebuild the ORDER BY text from Order, and hand off to
' executePrivate. executePrivate builds one of three SELECT forms, binds the padded criteria and
' copies each row into the dataset through AddRowEaasset; any page after the first asks
' GetInternalRecordCount for the total before building nested TOP / NOT IN subqueries. Criteria,
' query text and per-row values all live in instance fields that each call overwrites, and Cleanup
' disposes the DataStore at the end of every call.
Option Strict Off
Option Explicit On

Imports System.Resources
Imports System.Globalization
Imports Deklarit.Data.QueryHelper
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Text
Imports System.Reflection
Imports System.Data.SqlClient

''' <summary>
''' Implements IDataAdapter only as far as reading goes: mapping and schema settings are fixed,
''' FillSchema hands back the existing tables and Update throws. The typed Fill, FillPage and
''' GetRecordCount members of IsMaintenanceEntryDataAdapter do the real work.
''' </summary>
Public Class sMaintenanceEntryDataAdapter
  Inherits System.Object
  Implements System.Data.IDataAdapter
  Implements IsMaintenanceEntryDataAdapter

  '********* Local variables
  Private sMaintenanceEntrySet As sMaintenanceEntryDataSet
  ''' <summary>
  ''' Transaction handed to GetReadWriteConnection on every query; if it is still Nothing when
  ''' Initialize runs, it is taken from the thread's named data slot.
  ''' </summary>
  Private daCurrentTransaction As System.Data.IDbTransaction
  ''' <summary>
  ''' Raw filter text exactly as last set through Filter and returned by its getter.
  ''' </summary>
  Private filterCondition As String
  ''' <summary>
  ''' Filter text as returned by QueryHelper.AddFilterString; executePrivate inserts it verbatim
  ''' right after WHERE, ahead of the fixed predicates.
  ''' </summary>
  Private filterString As String
  Private filterStringCond As String
  Private orderString As String
  Private reverseOrderString As String
  ''' <summary>
  ''' List of OrderAttribute items that GetOrderString turns into ORDER BY text; it starts empty, so
  ''' no ORDER BY is emitted until the caller adds items.
  ''' </summary>
  Private orderArray As System.Collections.ArrayList
  ''' <summary>
  ''' The eight criteria in fixed positions 0 to 7 (location, site, serial, department, category,
  ''' asset number, type, checked-out). GetFillParameters creates them lazily and SetFillParameters
  ''' writes them; the dataset-only Fill and FillPage overloads replay them.
  ''' </summary>
  Private fillDataParameters As DbParameter()

  ''' <summary>
  ''' Row being built in the read loop; it is created with NeweaAssetRow and added by AddRowEaasset.
  ''' </summary>
  Private roweaAsset As sMaintenanceEntryDataSet.eaAssetRow

  '********* Output parameters
  Private m_RecordCount As Integer
  ''' <summary>
  ''' Number of rows a later page may hold after clamping to the total count; zero ends
  ''' executePrivate early.
  ''' </summary>
  Private m_TopRowCount As Integer

  ''' <summary>
  ''' Per-row buffers: executePrivate reads each column into one of these fields together with its
  ''' IsNull flag before copying it to the row.
  ''' </summary>
  Private m_AssetID As Int64
  Private m_LocationID As Int64
  Private m_SiteID As Int64
  Private m_DepartmentID As Int64
  Private m_ConditionID As Int64
  Private m_MaintenanceID As Int64
  Private m_MaintenanceOccursID As Int64
  Private m_AssetTypeID As Int64
  Private m_AssetCategoryID As Int64
  '********* Query Parameters
  Private scmdbuf As String
  ''' <summary>
  ''' WHERE clause shared by the row query and its paging subqueries, rebuilt on every
  ''' executePrivate call.
  ''' </summary>
  Private m_WhereString As String
  ''' <summary>
  ''' Word that joins the NOT IN paging condition onto m_WhereString: WHERE when that clause is
  ''' empty, otherwise AND.
  ''' </summary>
  Private sWhereSep As String
  Private AV15boolIs As Boolean

  '********* Output parameters
  Private m__AssetIDIsNull As Boolean
  Private m__AssetNoIsNull As Boolean
  Private m__AssetTypeDescriptionIsNull As Boolean
  Private m__SiteDescriptionIsNull As Boolean
  Private m__LocationDescriptionIsNull As Boolean
  Private m__ConditionDescriptionIsNull As Boolean
  Private m__DepartmentNameIsNull As Boolean
  Private m__AssetCategoryDescriptionIsNull As Boolean
  Private m__AssetIsDisposedIsNull As Boolean
  Private m_AssetIsDisposed As Boolean
  Private m__AssetIsCheckedOutIsNull As Boolean
  Private m_AssetIsCheckedOut As Boolean
  Private m__MaintenanceOccursDescriptionIsNull As Boolean
  Private m__LocationIDIsNull As Boolean
  Private m__SiteIDIsNull As Boolean
  Private m__DepartmentIDIsNull As Boolean
  Private m__ConditionIDIsNull As Boolean
  Private m__MaintenanceIDIsNull As Boolean
  Private m__MaintenanceOccursIDIsNull As Boolean
  Private m__AssetTypeIDIsNull As Boolean
  Private m__AssetCategoryIDIsNull As Boolean
  Private m__AssetIsMaintainedIsNull As Boolean
  Private m_AssetIsMaintained As Boolean
  Private m__AssetTypeNameIsNull As Boolean
  Private m__AssetSerialNoIsNull As Boolean
  Private m__SiteNameIsNull As Boolean
  Private m__LocationNameIsNull As Boolean
  '********* Query Parameters
  Private AV8strLoca As String
  Private AV9strSite As String
  Private AV10strSer As String
  Private AV11strDep As String
  Private AV12strCat As String
  Private AV13strAss As String
  Private AV14strAss As String
  '********* Where Criteria
  Private lV13strAss As String
  Private lV8strLoca As String
  Private lV9strSite As String
  Private lV10strSer As String
  Private lV11strDep As String
  Private lV12strCat As String
  Private lV14strAss As String
  '********* Variable for reading one recordset
  Private m_AssetNo As String
  Private m_AssetTypeDescription As String
  Private m_SiteDescription As String
  Private m_LocationDescription As String
  Private m_ConditionDescription As String
  Private m_DepartmentName As String
  Private m_AssetCategoryDescription As String
  Private m_MaintenanceOccursDescription As String
  Private m_AssetTypeName As String
  Private m_AssetSerialNo As String
  Private m_SiteName As String
  Private m_LocationName As String
  '********* Data access objects
  Private dsDefault As DataStore
  Private resourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As ReadWriteConnection
  ''' <summary>
  ''' Command and reader pair for the COUNT(*) query; the Select2 pair below serves the row query.
  ''' </summary>
  Private cmeaAssetSelect1 As ReadWriteCommand
  Private eaAssetSelect1 As System.Data.IDataReader
  Private cmeaAssetSelect2 As ReadWriteCommand
  Private eaAssetSelect2 As System.Data.IDataReader

  ''' <summary>
  ''' Leaves Order empty, so both order strings start as empty text and no ORDER BY clause is
  ''' produced until items are added to Order.
  ''' </summary>
  Public Sub New()
    ' Connect to the default database
    dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)

    'Initialise the order structure 
    '
    Init_order_Eaasset

    'Initialise the orderstring 
    '
    orderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, True)

    'Initialise the reverse order string
    reverseOrderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, False)

  End Sub

  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  ''' <summary>
  ''' Items added to this list take effect only on the next Fill or FillPage, which rebuild the
  ''' order strings from it.
  ''' </summary>
  Public Overloads Property Order() As System.Collections.ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As System.Collections.ArrayList)
      orderArray = Value
    End Set
  End Property

  ''' <summary>
  ''' Builds an ORDER BY clause, writing DESC for every item whose ascending flag differs from
  ''' AscendingOrder, so passing False flips every direction. Example: AssetNo ascending then
  ''' SiteDescription descending gives " ORDER BY  TM1.[AssetNo],  T3.[SiteDescription] DESC" for
  ''' True and " ORDER BY  TM1.[AssetNo] DESC,  T3.[SiteDescription]" for False.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim strOrder As String = ""
    Dim strTemp As String = ""

    ' For an empty list the prefix stays empty and the loop never runs, so the result is an empty
    ' string.
    If ListOrder.Count > 0 Then
      strTemp = " ORDER BY "
    End If

    Dim orderItem As sMaintenanceEntryDataAdapter.OrderAttribute

    ' Every element must be an OrderAttribute; anything else fails the cast that For Each applies
    ' to the loop variable.
    For Each orderItem In ListOrder
      If orderItem.OrderAttributeAscending = AscendingOrder Then
        strOrder = strOrder & strTemp & " " & orderItem.OrderAttributeString
      Else
        strOrder = strOrder & strTemp & " " & orderItem.OrderAttributeString & " DESC"
      End If
      ' After the first item the prefix becomes a comma, so ORDER BY appears only once.
      strTemp = ", "
    Next

    Return strOrder
  End Function

  ''' <summary>
  ''' Always reports Passthrough; the setter discards whatever it is given.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
    End Set
  End Property

  ''' <summary>
  ''' Always reports Ignore; the setter discards whatever it is given.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
    End Set
  End Property

  ''' <summary>
  ''' Returns a new empty collection on each read, so mappings added to it are not kept.
  ''' </summary>
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
      Return New System.Data.Common.DataTableMappingCollection
    End Get
  End Property

  ''' <summary>
  ''' Changes no schema: schemaType is ignored and the dataset's existing tables are returned,
  ''' copied into a new array.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
    Dim list(dataSet.Tables.Count - 1) As System.Data.DataTable

    dataSet.Tables.CopyTo(list, 0)
    Return list
  End Function

  ''' <summary>
  ''' The adapter only reads, so every call throws InvalidOperationException.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
    Throw New System.InvalidOperationException
  End Function

  ''' <summary>
  ''' Creates the eight SqlClient parameter objects on first use, in the order that
  ''' SetFillParameters and the dataset-only Fill overloads index them. Later calls return the same
  ''' array, and its values stay unset until SetFillParameters runs.
  ''' </summary>
  Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If (fillDataParameters Is Nothing) Then
      Dim provider As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
      Dim paramstrLocationName As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrLocationName.ParameterName = "strLocationName"
      paramstrLocationName.DbType = DbType.String
      Dim paramstrSiteName As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrSiteName.ParameterName = "strSiteName"
      paramstrSiteName.DbType = DbType.String
      Dim paramstrSerialNo As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrSerialNo.ParameterName = "strSerialNo"
      paramstrSerialNo.DbType = DbType.String
      Dim paramstrDepartmentName As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrDepartmentName.ParameterName = "strDepartmentName"
      paramstrDepartmentName.DbType = DbType.String
      Dim paramstrCategoryDescription As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrCategoryDescription.ParameterName = "strCategoryDescription"
      paramstrCategoryDescription.DbType = DbType.String
      Dim paramstrAssetNo As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrAssetNo.ParameterName = "strAssetNo"
      paramstrAssetNo.DbType = DbType.String
      Dim paramstrAssetTypeDescription As System.Data.Common.DbParameter = provider.CreateParameter()
      paramstrAssetTypeDescription.ParameterName = "strAssetTypeDescription"
      paramstrAssetTypeDescription.DbType = DbType.String
      Dim paramboolIsCheckedOut As DbParameter = provider.CreateParameter()
      paramboolIsCheckedOut.ParameterName = "boolIsCheckedOut"
      paramboolIsCheckedOut.DbType = DbType.Boolean
      fillDataParameters = New DbParameter() {paramstrLocationName, paramstrSiteName, paramstrSerialNo, paramstrDepartmentName, paramstrCategoryDescription, paramstrAssetNo, paramstrAssetTypeDescription, paramboolIsCheckedOut}
    End If
    Return fillDataParameters
  End Function

  ''' <summary>
  ''' Stores one call's criteria in fillDataParameters so that a later Fill(dataSet) or
  ''' FillPage(dataSet, ...) can repeat the search with the same values.
  ''' </summary>
  Private Sub SetFillParameters(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean)
    If (fillDataParameters Is Nothing) Then
      GetFillParameters()
    End If
    fillDataParameters(0).Value = strLocationName
    fillDataParameters(1).Value = strSiteName
    fillDataParameters(2).Value = strSerialNo
    fillDataParameters(3).Value = strDepartmentName
    fillDataParameters(4).Value = strCategoryDescription
    fillDataParameters(5).Value = strAssetNo
    fillDataParameters(6).Value = strAssetTypeDescription
    fillDataParameters(7).Value = boolIsCheckedOut
  End Sub

  ''' <summary>
  ''' Fills the whole result. Passing startRow 0 and maxRows -1 selects the unpaged query, and the
  ''' read loop's i &lt;&gt; maxRows test then never stops it early. The return value is 0 whatever
  ''' the number of rows.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataSet As sMaintenanceEntryDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean) As Integer Implements IsMaintenanceEntryDataAdapter.Fill
    ' Initialize runs first because it clears every field and may pick up the thread's transaction
    ' before the connection is opened.
    Initialize()
    'Initialise the connection
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    ' Data Access Main Block
    sMaintenanceEntrySet = dataSet
    ' Criteria are kept twice: in fillDataParameters for later replay, and in the AV fields that
    ' executePrivate binds.
    SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut)
    AV8strLoca = strLocationName
    AV9strSite = strSiteName
    AV10strSer = strSerialNo
    AV11strDep = strDepartmentName
    AV12strCat = strCategoryDescription
    AV13strAss = strAssetNo
    AV14strAss = strAssetTypeDescription
    AV15boolIs = boolIsCheckedOut
    'Re-Initialise the orderstring in case the order has changed 
    orderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, True)
    reverseOrderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, False)

    ' The Finally disposes the data store even when the query throws; executePrivate also calls
    ' Cleanup on its normal path.
    Try
      ' Execute the fill method
      executePrivate(0, -1)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Fills one page of maxRows rows that starts after the first startRow rows of the ordered
  ''' result. A negative maxRows gives the unpaged result and startRow 0 gives a simple TOP query.
  ''' The return value is 0.
  ''' </summary>
  Public Overridable Overloads Function FillPage(ByVal dataSet As sMaintenanceEntryDataSet, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceEntryDataAdapter.FillPage
    Initialize()
    'Initialise the connection
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    ' Data Access Main Block
    sMaintenanceEntrySet = dataSet
    SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut)
    AV8strLoca = strLocationName
    AV9strSite = strSiteName
    AV10strSer = strSerialNo
    AV11strDep = strDepartmentName
    AV12strCat = strCategoryDescription
    AV13strAss = strAssetNo
    AV14strAss = strAssetTypeDescription
    AV15boolIs = boolIsCheckedOut
    'Re-Initialise the orderstring in case the order has changed 
    orderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, True)
    reverseOrderString = sMaintenanceEntryDataAdapter.GetOrderString(Order, False)

    Try
      ' Execute the fill method
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Counts matching assets without filling any dataset; because the criteria are also stored in
  ''' fillDataParameters, a following dataset-only Fill reuses them.
  ''' </summary>
  Public Overridable Overloads Function GetRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean) As Integer Implements IsMaintenanceEntryDataAdapter.GetRecordCount

    Try
      SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut)
      Return GetInternalRecordCount(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsCheckedOut)
    Finally
      Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' Runs SELECT COUNT(*) over the same joins and fixed predicates as the row query, but with alias
  ''' T1 in place of TM1 and with neither the Filter text nor an ORDER BY. FillPage uses it to clamp
  ''' the size of later pages.
  ''' </summary>
  Private Function GetInternalRecordCount(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsCheckedOut As Boolean) As Integer
    'Initialise the connection
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    'Initialise the where condition
    Dim strWhere As String = " WHERE " & _
    "(T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') " & _
    "AND (T3.[SiteName] like '%' + @strSiteName + '%') " & _
    "AND (T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') " & _
    "AND (T9.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T8.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') " & _
    "AND (T1.[AssetIsDisposed] = 0) AND (T1.[AssetIsMaintained] = 1) " & _
    "AND (T1.[AssetIsCheckedOut] = @boolIsCheckedOut)"
    ' The INNER joins drop assets that lack a location, site, department, condition, type or
    ' category row; the two LEFT joins keep assets that have no maintenance record.
    scmdbuf = "SELECT COUNT(*) FROM ((((((((" & _
    "[eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) " & _
    "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
    "] T6 ON T6.[MaintenanceID] = T1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = T1.[AssetTypeID]) " & _
    "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & strWhere & "  "

    'Initialise the Command object
    cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
    ' Parameters are added only when the command returned by GetCommand has none, so a command
    ' that already carries them is reused as is. Their positions follow this Add order, which
    ' starts with @strAssetNo and differs from the order of fillDataParameters.
    If cmeaAssetSelect1.IDbCommand.Parameters.Count = 0 Then
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
      cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
    End If
    ' Each text criterion is right-trimmed and padded with '%' up to the 50-character parameter
    ' size; in LIKE the extra '%' signs act as wildcards. Example: "PUMP " becomes "PUMP" followed
    ' by 46 '%', and with the '%' added on both sides the predicate matches any value that
    ' contains PUMP.
    lV13strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
    lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
    lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
    lV10strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
    lV11strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
    lV12strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
    lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 50, "%")
    ' Index 0 is @strAssetNo, so the asset-number value is bound first even though
    ' fillDataParameters holds the location first.
    cmeaAssetSelect1.SetParameter(0, lV13strAss)
    cmeaAssetSelect1.SetParameter(1, lV8strLoca)
    cmeaAssetSelect1.SetParameter(2, lV9strSite)
    cmeaAssetSelect1.SetParameter(3, lV10strSer)
    cmeaAssetSelect1.SetParameter(4, lV11strDep)
    cmeaAssetSelect1.SetParameter(5, lV12strCat)
    cmeaAssetSelect1.SetParameter(6, lV14strAss)
    cmeaAssetSelect1.SetParameter(7, boolIsCheckedOut)
    cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound

    'FETCH DATA FROM THE DATABASE
    eaAssetSelect1 = cmeaAssetSelect1.FetchData()

    ' Column 0 is read straight after FetchData with no Read call here, and a DBNull count is
    ' taken as zero.
    If eaAssetSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = eaAssetSelect1.GetInt32(0)
    End If

    'Clean Up
    eaAssetSelect1.Close()

    Return m_RecordCount
  End Function

  ''' <summary>
  ''' Accepts any DataSet. A typed sMaintenanceEntryDataSet is filled directly; any other set gets a
  ''' new typed set filled and merged into it. Both paths replay the criteria stored in
  ''' fillDataParameters, so an earlier call must have set them.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IsMaintenanceEntryDataAdapter.Fill
    sMaintenanceEntrySet = TryCast(dataSet, sMaintenanceEntryDataSet)
    Dim result As Integer
    If Not sMaintenanceEntrySet Is Nothing Then
      result = Fill(sMaintenanceEntrySet)
    Else
      sMaintenanceEntrySet = New sMaintenanceEntryDataSet
      Fill(sMaintenanceEntrySet)
      dataSet.Merge(sMaintenanceEntrySet)
      result = 0
    End If
    Return result
  End Function

  ''' <summary>
  ''' Same typed-or-merge split as Fill, with the page bounds passed through and the criteria
  ''' replayed from fillDataParameters.
  ''' </summary>
  Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceEntryDataAdapter.FillPage
    sMaintenanceEntrySet = TryCast(dataSet, sMaintenanceEntryDataSet)
    Dim result As Integer
    If Not sMaintenanceEntrySet Is Nothing Then
      result = FillPage(sMaintenanceEntrySet, startRow, maxRows)
    Else
      sMaintenanceEntrySet = New sMaintenanceEntryDataSet
      FillPage(sMaintenanceEntrySet, startRow, maxRows)
      dataSet.Merge(sMaintenanceEntrySet)
      result = 0
    End If
    Return result
  End Function

  ''' <summary>
  ''' Repeats the last search. The stored values are turned back into strings, and the flag is
  ''' parsed from its text form, which round-trips because Boolean.ToString yields True or False.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataSet As sMaintenanceEntryDataSet) As Integer Implements IsMaintenanceEntryDataAdapter.Fill
    If (Not fillDataParameters Is Nothing) Then
      Fill(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, Boolean.Parse(fillDataParameters(7).Value.ToString))
    Else
      ' No criteria were ever created, so there is nothing to search with.
      Throw New System.ArgumentException
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Paged form of the replay above; it throws ArgumentException when fillDataParameters was never
  ''' created.
  ''' </summary>
  Public Overridable Overloads Function FillPage(ByVal dataSet As sMaintenanceEntryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceEntryDataAdapter.FillPage
    If (Not fillDataParameters Is Nothing) Then
      FillPage(dataSet, fillDataParameters(0).Value.ToString, fillDataParameters(1).Value.ToString, fillDataParameters(2).Value.ToString, fillDataParameters(3).Value.ToString, fillDataParameters(4).Value.ToString, fillDataParameters(5).Value.ToString, fillDataParameters(6).Value.ToString, Boolean.Parse(fillDataParameters(7).Value.ToString), startRow, maxRows)
    Else
      Throw New System.ArgumentException
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Builds the row query from the AV criteria, the Filter text and the order string, runs it, and
  ''' appends each result row to the eaAsset table of sMaintenanceEntrySet. The query shape follows
  ''' maxRows and startRow: unpaged for a negative maxRows, TOP maxRows for startRow 0, and nested
  ''' subqueries otherwise.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

    'Initialise the where condition
    m_WhereString = " WHERE " & filterString & "  " & _
    "(TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') " & _
    "AND (T3.[SiteName] like '%' + @strSiteName + '%') " & _
    "AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') " & _
    "AND (T9.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T8.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') " & _
    "AND (TM1.[AssetIsDisposed] = 0) AND (TM1.[AssetIsMaintained] = 1) " & _
    "AND (TM1.[AssetIsCheckedOut] = @boolIsCheckedOut)"

    ' m_WhereString puts filterString verbatim between WHERE and the fixed predicates. Those
    ' predicates keep only assets that are not disposed, are maintained, and whose checked-out
    ' flag equals the parameter.
    If (maxRows >= 0) Then
      If (startRow = 0) Then
        ' First page: TOP maxRows over the filtered, ordered rows is enough.
        scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AssetID], TM1.[AssetNo], " & _
        "T8.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], " & _
        "T4.[DepartmentName], T9.[AssetCategoryDescription], " & _
        "TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], " & _
        "T7.[MaintenanceOccursDescription], TM1.[LocationID], T2.[SiteID], " & _
        "TM1.[DepartmentID], TM1.[ConditionID], TM1.[MaintenanceID], " & _
        "T6.[MaintenanceOccursID], TM1.[AssetTypeID], T8.[AssetCategoryID], " & _
        "TM1.[AssetIsMaintained], T8.[AssetTypeName], TM1.[AssetSerialNo], " & _
        "T3.[SiteName], T2.[LocationName] FROM ((((((((" & _
        "[eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
        "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
        "] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) " & _
        "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & m_WhereString & orderString
      Else
        ' The NOT IN condition is appended after m_WhereString, so the separator is AND whenever
        ' that clause has text; it is always set above starting with WHERE, so AND is what gets
        ' chosen.
        If (String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0) Then
          sWhereSep = " WHERE "
        Else
          sWhereSep = " AND "
        End If

        ' The total is counted with the stored criteria before the page query is built.
        Dim iRowCount As Integer = GetInternalRecordCount(AV8strLoca, AV9strSite, AV10strSer, AV11strDep, AV12strCat, AV13strAss, AV14strAss, AV15boolIs)

        ' Clamps the page to the rows that exist. Example: with 25 matches, startRow 20 and
        ' maxRows 10, 25 >= 30 is false and 25 >= 20 is true, giving 5; with 15 matches it gives
        ' 0.
        m_TopRowCount = CInt(IIf(iRowCount >= startRow + maxRows, maxRows, IIf(iRowCount >= startRow, iRowCount - startRow, 0)))

        ' A page past the end leaves the dataset untouched; when called from FillPage, its Finally
        ' still runs Cleanup.
        If (m_TopRowCount = 0) Then
          ' Return Empty Dataset
          Exit Sub
        End If

        ' Later page: the innermost query takes the first startRow AssetIDs in order, the middle
        ' one takes the next maxRows AssetIDs not among them, and the outer query returns those
        ' rows ordered again. Example: startRow 20 with maxRows 10 skips 20 IDs and returns the
        ' 21st to 30th. Rows are skipped by AssetID, and the inner TOP uses maxRows rather than
        ' m_TopRowCount.
        scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], " & _
        "T8.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], " & _
        "T4.[DepartmentName], T9.[AssetCategoryDescription], " & _
        "TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], " & _
        "T7.[MaintenanceOccursDescription], TM1.[LocationID], T2.[SiteID], " & _
        "TM1.[DepartmentID], TM1.[ConditionID], TM1.[MaintenanceID], " & _
        "T6.[MaintenanceOccursID], TM1.[AssetTypeID], T8.[AssetCategoryID], " & _
        "TM1.[AssetIsMaintained], T8.[AssetTypeName], TM1.[AssetSerialNo], " & _
        "T3.[SiteName], T2.[LocationName] FROM ((((((((" & _
        "[eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
        "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
        "] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) " & _
        "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & _
        " WHERE TM1.[AssetID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[AssetID]  FROM ((((((((" & _
        "[eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
        "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
        "] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) " & _
        "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & m_WhereString & sWhereSep & _
        "TM1.[AssetID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[AssetID]  FROM ((((((((" & _
        "[eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
        "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
        "] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) " & _
        "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString
      End If

    Else
      ' Unpaged: every matching row, in the current order.
      scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], " & _
      "T8.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], " & _
      "T4.[DepartmentName], T9.[AssetCategoryDescription], " & _
      "TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], " & _
      "T7.[MaintenanceOccursDescription], TM1.[LocationID], T2.[SiteID], " & _
      "TM1.[DepartmentID], TM1.[ConditionID], TM1.[MaintenanceID], " & _
      "T6.[MaintenanceOccursID], TM1.[AssetTypeID], T8.[AssetCategoryID], " & _
      "TM1.[AssetIsMaintained], T8.[AssetTypeName], TM1.[AssetSerialNo], " & _
      "T3.[SiteName], T2.[LocationName] FROM ((((((((" & _
      "[eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
      "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) LEFT JOIN [eaMaintenance" & _
      "] T6 ON T6.[MaintenanceID] = TM1.[MaintenanceID]) LEFT JOIN [eaMaintenanceOccurs] T7 ON T7.[MaintenanceOccursID] = T6.[MaintenanceOccursID]) INNER JOIN [eaAssetType] T8 ON T8.[AssetTypeID] = TM1.[AssetTypeID]) " & _
      "INNER JOIN [eaAssetCategory] T9 ON T9.[AssetCategoryID] = T8.[AssetCategoryID])" & m_WhereString & orderString & " "

    End If

    'Initialise the Command object
    cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)

    ' Same parameter set and order as the count command, added only when the command carries none.
    If cmeaAssetSelect2.IDbCommand.Parameters.Count = 0 Then
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 50))
      cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsCheckedOut", DbType.Boolean))
    End If
    ' Pads the stored criteria exactly as GetInternalRecordCount pads its arguments, so the count
    ' and the rows use the same LIKE patterns.
    lV13strAss = StringUtil.PadRight(StringUtil.RTrim(AV13strAss), 50, "%")
    lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(AV8strLoca), 50, "%")
    lV9strSite = StringUtil.PadRight(StringUtil.RTrim(AV9strSite), 50, "%")
    lV10strSer = StringUtil.PadRight(StringUtil.RTrim(AV10strSer), 50, "%")
    lV11strDep = StringUtil.PadRight(StringUtil.RTrim(AV11strDep), 50, "%")
    lV12strCat = StringUtil.PadRight(StringUtil.RTrim(AV12strCat), 50, "%")
    lV14strAss = StringUtil.PadRight(StringUtil.RTrim(AV14strAss), 50, "%")
    cmeaAssetSelect2.SetParameter(0, lV13strAss)
    cmeaAssetSelect2.SetParameter(1, lV8strLoca)
    cmeaAssetSelect2.SetParameter(2, lV9strSite)
    cmeaAssetSelect2.SetParameter(3, lV10strSer)
    cmeaAssetSelect2.SetParameter(4, lV11strDep)
    cmeaAssetSelect2.SetParameter(5, lV12strCat)
    cmeaAssetSelect2.SetParameter(6, lV14strAss)
    cmeaAssetSelect2.SetParameter(7, AV15boolIs)
    cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound

    'FETCH DATA FROM THE DATABASE
    eaAssetSelect2 = cmeaAssetSelect2.FetchData()

    Dim i As Integer = 0
    ' i counts copied rows; a negative maxRows never equals i, so all rows are read, while for
    ' maxRows >= 0 the loop stops after that many. The current row is read before this loop calls
    ' Read, so the first row comes from the state FetchData leaves.
    While cmeaAssetSelect2.HasMoreRows AndAlso i <> maxRows
      ' Column positions follow the SELECT list, from 0 AssetID to 23 LocationName; each read
      ' passes the matching IsNull flag, which decides below whether the row gets DBNull.
      m_AssetID = dsDefault.Db.GetInt64(eaAssetSelect2, 0, m__AssetIDIsNull)
      m_AssetNo = dsDefault.Db.GetString(eaAssetSelect2, 1, m__AssetNoIsNull)
      m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
      m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)
      m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)
      m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
      m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)
      m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)
      m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaAssetSelect2, 8, m__AssetIsDisposedIsNull)
      m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaAssetSelect2, 9, m__AssetIsCheckedOutIsNull)
      m_MaintenanceOccursDescription = dsDefault.Db.GetString(eaAssetSelect2, 10, m__MaintenanceOccursDescriptionIsNull)
      m_LocationID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__LocationIDIsNull)
      m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
      m_DepartmentID = dsDefault.Db.GetInt64(eaAssetSelect2, 13, m__DepartmentIDIsNull)
      m_ConditionID = dsDefault.Db.GetInt64(eaAssetSelect2, 14, m__ConditionIDIsNull)
      m_MaintenanceID = dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__MaintenanceIDIsNull)
      m_MaintenanceOccursID = dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__MaintenanceOccursIDIsNull)
      m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetSelect2, 17, m__AssetTypeIDIsNull)
      m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 18, m__AssetCategoryIDIsNull)
      m_AssetIsMaintained = dsDefault.Db.GetBoolean(eaAssetSelect2, 19, m__AssetIsMaintainedIsNull)
      m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 20, m__AssetTypeNameIsNull)
      m_AssetSerialNo = dsDefault.Db.GetString(eaAssetSelect2, 21, m__AssetSerialNoIsNull)
      m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 22, m__SiteNameIsNull)
      m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 23, m__LocationNameIsNull)
      m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)
      m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
      m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 23, m__LocationNameIsNull)
      m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)
      m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 22, m__SiteNameIsNull)
      m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)
      m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
      m_MaintenanceOccursID = dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__MaintenanceOccursIDIsNull)
      m_MaintenanceOccursDescription = dsDefault.Db.GetString(eaAssetSelect2, 10, m__MaintenanceOccursDescriptionIsNull)
      m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
      m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 18, m__AssetCategoryIDIsNull)
      m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 20, m__AssetTypeNameIsNull)
      m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)

      'Initialise the row object
      roweaAsset = sMaintenanceEntrySet.eaAsset.NeweaAssetRow()

      'Add fetched column values to the row
      If m__AssetIDIsNull Then
        ' Only the eleven columns named in the Attribute enum are copied into the row, and a null
        ' database value is stored as DBNull.
        roweaAsset.Item("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, m_AssetID)
      Else
        roweaAsset.Item("AssetID") = m_AssetID
      End If

      If m__AssetNoIsNull Then
        roweaAsset.Item("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, m_AssetNo)
      Else
        roweaAsset.Item("AssetNo") = m_AssetNo
      End If

      If m__AssetTypeDescriptionIsNull Then
        roweaAsset.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, System.Convert.DBNull, m_AssetTypeDescription)
      Else
        roweaAsset.Item("AssetTypeDescription") = m_AssetTypeDescription
      End If

      If m__SiteDescriptionIsNull Then
        roweaAsset.Item("SiteDescription") = IIf(m__SiteDescriptionIsNull, System.Convert.DBNull, m_SiteDescription)
      Else
        roweaAsset.Item("SiteDescription") = m_SiteDescription
      End If

      If m__LocationDescriptionIsNull Then
        roweaAsset.Item("LocationDescription") = IIf(m__LocationDescriptionIsNull, System.Convert.DBNull, m_LocationDescription)
      Else
        roweaAsset.Item("LocationDescription") = m_LocationDescription
      End If

      If m__ConditionDescriptionIsNull Then
        roweaAsset.Item("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, System.Convert.DBNull, m_ConditionDescription)
      Else
        roweaAsset.Item("ConditionDescription") = m_ConditionDescription
      End If

      If m__DepartmentNameIsNull Then
        roweaAsset.Item("DepartmentName") = IIf(m__DepartmentNameIsNull, System.Convert.DBNull, m_DepartmentName)
      Else
        roweaAsset.Item("DepartmentName") = m_DepartmentName
      End If

      If m__AssetCategoryDescriptionIsNull Then
        roweaAsset.Item("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, System.Convert.DBNull, m_AssetCategoryDescription)
      Else
        roweaAsset.Item("AssetCategoryDescription") = m_AssetCategoryDescription
      End If

      If m__AssetIsDisposedIsNull Then
        roweaAsset.Item("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, System.Convert.DBNull, m_AssetIsDisposed)
      Else
        roweaAsset.Item("AssetIsDisposed") = m_AssetIsDisposed
      End If

      If m__AssetIsCheckedOutIsNull Then
        roweaAsset.Item("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, System.Convert.DBNull, m_AssetIsCheckedOut)
      Else
        roweaAsset.Item("AssetIsCheckedOut") = m_AssetIsCheckedOut
      End If

      ' This value comes through a LEFT join, so an asset with no maintenance record gets DBNull
      ' here.
      If m__MaintenanceOccursDescriptionIsNull Then
        roweaAsset.Item("MaintenanceOccursDescription") = IIf(m__MaintenanceOccursDescriptionIsNull, System.Convert.DBNull, m_MaintenanceOccursDescription)
      Else
        roweaAsset.Item("MaintenanceOccursDescription") = m_MaintenanceOccursDescription
      End If

      'Add row to the row collection
      AddRowEaasset()

      i = i + 1

      ' The reader advances only after the row is added, so HasMoreRows tells the loop test
      ' whether another row is waiting.
      cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read
    End While

    'Clean Up
    eaAssetSelect2.Close()

    'Clean Up
    Cleanup()
  End Sub

  ''' <summary>
  ''' Disposes the data store. It runs at the end of executePrivate and again in the Finally blocks
  ''' of Fill, FillPage and GetRecordCount, so a normal Fill reaches it twice.
  ''' </summary>
  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' AcceptChanges marks each added row Unchanged, so the filled table shows no pending inserts.
  ''' </summary>
  Private Sub AddRowEaasset()
    sMaintenanceEntrySet.eaAsset.AddeaAssetRow(roweaAsset)
    roweaAsset.AcceptChanges()
  End Sub

  ''' <summary>
  ''' Setting the filter stores both the raw text and its AddFilterString form; executePrivate uses
  ''' only the latter, and the count query uses neither.
  ''' </summary>
  Public Property Filter() As String Implements IsMaintenanceEntryDataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  ''' <summary>
  ''' A fresh empty list, so both order strings come out empty.
  ''' </summary>
  Private Sub Init_order_Eaasset()
    'Initilaise the order collection
    Order = New System.Collections.ArrayList
  End Sub

  ''' <summary>
  ''' Enum values index attributeNames, so their order must stay aligned with that array.
  ''' </summary>
  Public Enum Attribute
    AssetID
    AssetNo
    AssetTypeDescription
    SiteDescription
    LocationDescription
    ConditionDescription
    DepartmentName
    AssetCategoryDescription
    AssetIsDisposed
    AssetIsCheckedOut
    MaintenanceOccursDescription
  End Enum

  ''' <summary>
  ''' One ORDER BY item: the attribute, its direction, and the column text looked up from
  ''' attributeNames when the item is constructed.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As sMaintenanceEntryDataAdapter.Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal orderAttributeName As sMaintenanceEntryDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub

    ''' <summary>
    ''' Defaults to ascending order.
    ''' </summary>
    Public Sub New(ByVal orderAttributeName As sMaintenanceEntryDataAdapter.Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub

  End Class

  ''' <summary>
  ''' Returns the aliased column text; for example Attribute.SiteDescription gives
  ''' T3.[SiteDescription].
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return attributeNames(attribute)
  End Function

  ''' <summary>
  ''' The aliases TM1 and T2 to T9 match the row query, so these names fit there but not the
  ''' T1-based count query.
  ''' </summary>
  Private Shared attributeNames() As String = New String() {"TM1.[AssetID]", "TM1.[AssetNo]", "T8.[AssetTypeDescription]", "T3.[SiteDescription]", "T2.[LocationDescription]", "T5.[ConditionDescription]", "T4.[DepartmentName]", "T9.[AssetCategoryDescription]", "TM1.[AssetIsDisposed]", "TM1.[AssetIsCheckedOut]", "T7.[MaintenanceOccursDescription]"}

  ''' <summary>
  ''' Resets every criterion, query fragment and row buffer so that no value from a previous call
  ''' carries into the next one.
  ''' </summary>
  Private Sub Initialize()
    'Initialise the resourcemanager
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

    'Initialise the variables
    'Query Parameters
    AV8strLoca = ""
    AV9strSite = ""
    AV10strSer = ""
    AV11strDep = ""
    AV12strCat = ""
    AV13strAss = ""
    AV14strAss = ""
    AV15boolIs = False
    'Where Criteria
    scmdbuf = ""
    m_WhereString = ""
    lV13strAss = ""
    lV8strLoca = ""
    lV9strSite = ""
    lV10strSer = ""
    lV11strDep = ""
    lV12strCat = ""
    lV14strAss = ""
    'Total Records Count
    m_RecordCount = 0
    sWhereSep = ""
    m_TopRowCount = 0

    'Output variables
    m__AssetIDIsNull = False
    m_AssetID = 0
    m__AssetNoIsNull = False
    m_AssetNo = ""
    m__AssetTypeDescriptionIsNull = False
    m_AssetTypeDescription = ""
    m__SiteDescriptionIsNull = False
    m_SiteDescription = ""
    m__LocationDescriptionIsNull = False
    m_LocationDescription = ""
    m__ConditionDescriptionIsNull = False
    m_ConditionDescription = ""
    m__DepartmentNameIsNull = False
    m_DepartmentName = ""
    m__AssetCategoryDescriptionIsNull = False
    m_AssetCategoryDescription = ""
    m__AssetIsDisposedIsNull = False
    m_AssetIsDisposed = False
    m__AssetIsCheckedOutIsNull = False
    m_AssetIsCheckedOut = False
    m__MaintenanceOccursDescriptionIsNull = False
    m_MaintenanceOccursDescription = ""
    m__LocationIDIsNull = False
    m_LocationID = 0
    m__SiteIDIsNull = False
    m_SiteID = 0
    m__DepartmentIDIsNull = False
    m_DepartmentID = 0
    m__ConditionIDIsNull = False
    m_ConditionID = 0
    m__MaintenanceIDIsNull = False
    m_MaintenanceID = 0
    m__MaintenanceOccursIDIsNull = False
    m_MaintenanceOccursID = 0
    m__AssetTypeIDIsNull = False
    m_AssetTypeID = 0
    m__AssetCategoryIDIsNull = False
    m_AssetCategoryID = 0
    m__AssetIsMaintainedIsNull = False
    m_AssetIsMaintained = False
    m__AssetTypeNameIsNull = False
    m_AssetTypeName = ""
    m__AssetSerialNoIsNull = False
    m_AssetSerialNo = ""
    m__SiteNameIsNull = False
    m_SiteName = ""
    m__LocationNameIsNull = False
    m_LocationName = ""

    ' A transaction set through Transaction takes precedence; otherwise the object stored in the
    ' named thread data slot is used, which may itself be Nothing.
    If Transaction Is Nothing Then
      Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
    End If
  End Sub
End Class
