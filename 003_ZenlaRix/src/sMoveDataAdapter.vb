' Searches the asset tables of a SQL Server database and loads the matches into the eaAsset table
' of an sMoveDataSet. Matching uses substring tests on the asset number, location, site, serial
' number, department, category and asset type names, plus an exact test on the disposed flag. The
' search-parameter Fill and FillPage overloads reset state with Initialize, keep the search
' values, rebuild the ORDER BY text from Order and call executePrivate. executePrivate builds a
' six-join SELECT, binds padded LIKE patterns and copies each reader row into a new eaAsset row.
' The DataSet and parameterless overloads replay the last values stored by SetFillParameters, so a
' search-parameter call must come first, and Update always throws.
Option Strict Off
Option Explicit On

Imports Deklarit.Data
Imports Deklarit.Global
Imports Deklarit.TypeConversion
Imports System.Collections
Imports System.Data.Common

''' <summary>
''' Each query keeps its working values in instance fields rather than locals, and these are shared
''' between executePrivate and GetInternalRecordCount. Initialize resets them at the start of each
''' search-parameter fill.
''' </summary>
Public Class sMoveDataAdapter
    Implements IDataAdapter, IsMoveDataAdapter

#Region "Attribute enumeration"
    '
    ' Enumeration of all the attributes of sMove that
    ' can be used for sorting criteria
    '
    Public Enum Attribute
        ''' <summary>
        ''' The numeric value of each member is used as an index into attributeNames, so members
        ''' must stay in the same order as that array. For example, DepartmentName is 6, which
        ''' resolves to "T4.[DepartmentName]".
        ''' </summary>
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
    End Enum

#End Region

#Region "Fields and Variables"
    ''' <summary>
    ''' The typed dataset being filled. Every Fill or FillPage overload sets it before
    ''' executePrivate and AddRowEaasset read it.
    ''' </summary>
    Dim sMoveSet As sMoveDataSet
    ''' <summary>
    ''' Handed to GetReadWriteConnection on every query. When it is Nothing at Initialize, it is
    ''' taken from the thread's named transaction slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' The raw text given to Filter. Its converted form, filterString, is inserted right after "
    ''' WHERE " in the row query.
    ''' </summary>
    Private filterCondition As String
    '
    ' the filterString represents the filter expression after the
    ' table alias has been added
    Dim filterString As String
    '
    ' this is the filterString prepended with an " AND "
    Dim filterStringCond As String
    '
    ' the pre-generated string representing a non-reversed
    ' sorting order by clause e.g. "ORDER BY TK99.ORG_UNIT_LDESC ASC"
    Dim orderString As String
    '
    ' the pre-generated string representing a reversed
    ' sorting order by clause e.g. "ORDER BY TK99.ORG_UNIT_LDESC DESC"
    Dim reverseOrderString As String
    '
    ' This is the order by array that holds Attributes and order
    '
    Dim orderArray As ArrayList

    ''' <summary>
    ''' Created lazily by GetFillParameters. The index order is location, site, serial, department,
    ''' category, asset no, asset type, disposed, which differs from the SQL parameter order used in
    ''' the commands, where asset no comes first.
    ''' </summary>
    Dim fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' The detached row being built for the current reader record. AddRowEaasset then appends it to
    ''' sMoveSet.
    ''' </summary>
    Dim roweaAsset As sMoveDataSet.eaAssetRow
#End Region

#Region "Eaasset Private Variables"
    '
    ' This is for local storage of the selected columns from
    ' Eaasset when used to populate Eaasset
    '
    Dim m_RecordCount As Integer
    ''' <summary>
    ''' The number of rows a page beyond the first can still hold, computed from the record count in
    ''' executePrivate. A value of zero ends the fill before any row query runs.
    ''' </summary>
    Dim m_TopRowCount As Integer
    ''' <summary>
    ''' These hold the values of the current reader row, one field per selected column. They are
    ''' overwritten for every record in the executePrivate loop.
    ''' </summary>
    Dim m_AssetID As Long
    Dim m_LocationID As Long
    Dim m_SiteID As Long
    Dim m_DepartmentID As Long
    Dim m_ConditionID As Long
    Dim m_AssetTypeID As Long
    Dim m_AssetCategoryID As Long
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim sWhereSep As String
    ''' <summary>
    ''' The AV fields hold the raw search values of the current fill. executePrivate reads them, and
    ''' so does GetInternalRecordCount when it is called for paging.
    ''' </summary>
    Dim AV15boolIs As Boolean
    Dim AV8strLoca As String
    Dim AV9strSite As String
    Dim AV10strSer As String
    Dim AV11strDep As String
    Dim AV12strCat As String
    Dim AV13strAss As String
    Dim AV14strAss As String
    ''' <summary>
    ''' The lV fields hold the search values after trailing spaces are trimmed and '%' padding is
    ''' added to width 50. These are the values actually bound to the LIKE parameters.
    ''' </summary>
    Dim lV13strAss As String
    Dim lV8strLoca As String
    Dim lV9strSite As String
    Dim lV10strSer As String
    Dim lV11strDep As String
    Dim lV12strCat As String
    Dim lV14strAss As String
    '
    ' These are the flags that indicate if any of the columns to be retrieved
    ' from Eaasset is NULL. For not NULL-able columns these flags are
    ' redundant.
    '
    Dim m__AssetIDIsNull As Boolean
    Dim m__AssetNoIsNull As Boolean
    Dim m__AssetTypeDescriptionIsNull As Boolean
    Dim m__SiteDescriptionIsNull As Boolean
    Dim m__LocationDescriptionIsNull As Boolean
    Dim m__ConditionDescriptionIsNull As Boolean
    Dim m__DepartmentNameIsNull As Boolean
    Dim m__AssetCategoryDescriptionIsNull As Boolean
    Dim m__AssetIsDisposedIsNull As Boolean
    Dim m__AssetIsCheckedOutIsNull As Boolean
    ''' <summary>
    ''' These flags belong to the parent key columns at reader indexes 10 to 15.
    ''' </summary>
    Dim m__LocationIDIsNull As Boolean
    Dim m__SiteIDIsNull As Boolean
    Dim m__DepartmentIDIsNull As Boolean
    Dim m__ConditionIDIsNull As Boolean
    Dim m__AssetTypeIDIsNull As Boolean
    Dim m__AssetCategoryIDIsNull As Boolean
    Dim m__AssetTypeNameIsNull As Boolean
    Dim m__AssetSerialNoIsNull As Boolean
    Dim m__SiteNameIsNull As Boolean
    Dim m__LocationNameIsNull As Boolean

    ''' <summary>
    ''' These are the string and Boolean column values for the current reader row, matching the
    ''' SELECT list order.
    ''' </summary>
    Dim m_AssetNo As String
    Dim m_AssetTypeDescription As String
    Dim m_SiteDescription As String
    Dim m_LocationDescription As String
    Dim m_ConditionDescription As String
    Dim m_DepartmentName As String
    Dim m_AssetCategoryDescription As String
    Dim m_AssetIsDisposed As Boolean
    Dim m_AssetIsCheckedOut As Boolean
    Dim m_AssetTypeName As String
    Dim m_AssetSerialNo As String
    Dim m_SiteName As String
    Dim m_LocationName As String


#End Region

#Region "Required Historic Objects"
    ''' <summary>
    ''' One DataStore per adapter instance, using the SQL Server 2005 handler, the SqlClient
    ''' provider, the configured connection string and the transaction slot name. Cleanup disposes
    ''' it.
    ''' </summary>
    Dim dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString,
        DeklaritTransaction.TransactionSlotName)
    ''' <summary>
    ''' Both resource managers are assigned in Initialize on every search-parameter fill.
    ''' </summary>
    Dim resourceManager As Resources.ResourceManager
    Dim resourceManagerTables As Resources.ResourceManager
    ''' <summary>
    ''' Fetched again at the start of every query from dsDefault, bound to the current Transaction.
    ''' </summary>
    Dim connDefault As ReadWriteConnection

#End Region

#Region "Eaasset Data Handlers"
    ''' <summary>
    ''' The command and reader pair for the COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Dim cmeaAssetSelect1 As ReadWriteCommand
    Dim eaAssetSelect1 As IDataReader
    ''' <summary>
    ''' The command and reader pair for the row query in executePrivate.
    ''' </summary>
    Dim cmeaAssetSelect2 As ReadWriteCommand
    Dim eaAssetSelect2 As IDataReader

#End Region


#Region "Constructors and advanced properties"

    ''' <summary>
    ''' Order starts as an empty list, so both order strings start empty. Fill and FillPage rebuild
    ''' them each time, so changes made to Order take effect at the next fill.
    ''' </summary>
    Sub New()
        '
        ' generate the ORDER BY string
        '
        Init_order_Eaasset()
        ' With the empty list from Init_order_Eaasset, GetOrderString returns "", so no ORDER BY
        ' clause is emitted.
        orderString = GetOrderString(MyClass.Order, True)
        reverseOrderString = GetOrderString(MyClass.Order, False)

    End Sub

    ''' <summary>
    ''' Setting this before a fill overrides the thread-slot transaction, because Initialize only
    ''' reads the slot while this is Nothing.
    ''' </summary>
    Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Every element must be an OrderAttribute. GetOrderString converts each element to that type
    ''' in its For Each loop, so any other type fails there. Setting this property does not rebuild
    ''' the order strings; the next fill does.
    ''' </summary>
    Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds an ORDER BY clause from the list. For [(AssetNo, True), (SiteDescription, False)]
    ''' with AscendingOrder True, the result is " ORDER BY  TM1.[AssetNo],  T3.[SiteDescription]
    ''' DESC". With AscendingOrder False, the same list gives " ORDER BY  TM1.[AssetNo] DESC,
    ''' T3.[SiteDescription]", which is the full reversal.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim sOrder As String
        Dim elem As OrderAttribute
        Dim sSep As String

        sOrder = ""
        sSep = ""
        ' An empty list leaves the separator empty and skips the loop, so the result is "".
        If (ListOrder.Count > 0) Then
            sSep = " ORDER BY "
        End If

        For Each elem In ListOrder
            ' AscendingOrder names which flag value counts as plain ascending. An element whose
            ' flag differs from it gets " DESC", so passing False flips every element.
            If (elem.OrderAttributeAscending = AscendingOrder) Then
                sOrder = sOrder & sSep & " " & elem.OrderAttributeString
            Else
                sOrder = sOrder & sSep & " " & elem.OrderAttributeString & " DESC"
            End If
            ' After the first element, items are joined with commas, so " ORDER BY " appears only
            ' once.
            sSep = ", "
        Next

        Return sOrder
    End Function

    ''' <summary>
    ''' Always reports Passthrough. Assignments are accepted and discarded.
    ''' </summary>
    Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore. Assignments are accepted and discarded.
    ''' </summary>
    Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every read, so mappings added to it are not kept.
    ''' </summary>
    ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Adds no schema and ignores schemaType. It returns the tables the dataset already holds; an
    ''' empty dataset gives a zero-length array, because the upper bound is Count - 1 = -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim schemaAdded(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(schemaAdded, 0)
        Return schemaAdded
    End Function

    ''' <summary>
    ''' The adapter is read-only. Any call to Update throws InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Builds the eight parameter objects once through the SqlClient provider factory and returns
    ''' the same array afterwards. These objects are separate from the command parameters and their
    ''' names carry no '@'. Their values stay unset until SetFillParameters or the caller assigns
    ''' them, and the parameterless Fill and FillPage call ToString on every value.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            'Create the fillData parameters if there are any.

            Dim dbProviderFactory As System.Data.Common.DbProviderFactory = _
                System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

            ' Create parameter objects of the right type through the
            ' dbProviderFactory object.

            ' Objects used to create the parameters.
            Dim parameter As System.Data.Common.DbParameter

            parameter = dbProviderFactory.CreateParameter()
            parameter.ParameterName = "strLocationName"
            parameter.DbType = System.Data.DbType.String
            Dim parameter1 As System.Data.Common.DbParameter

            parameter1 = dbProviderFactory.CreateParameter()
            parameter1.ParameterName = "strSiteName"
            parameter1.DbType = System.Data.DbType.String
            Dim parameter3 As System.Data.Common.DbParameter

            parameter3 = dbProviderFactory.CreateParameter()
            parameter3.ParameterName = "strSerialNo"
            parameter3.DbType = System.Data.DbType.String
            Dim parameter4 As System.Data.Common.DbParameter

            parameter4 = dbProviderFactory.CreateParameter()
            parameter4.ParameterName = "strDepartmentName"
            parameter4.DbType = System.Data.DbType.String
            Dim parameter6 As System.Data.Common.DbParameter

            parameter6 = dbProviderFactory.CreateParameter()
            parameter6.ParameterName = "strCategoryDescription"
            parameter6.DbType = System.Data.DbType.String
            Dim parameter7 As System.Data.Common.DbParameter

            parameter7 = dbProviderFactory.CreateParameter()
            parameter7.ParameterName = "strAssetNo"
            parameter7.DbType = System.Data.DbType.String
            Dim parameter8 As System.Data.Common.DbParameter

            parameter8 = dbProviderFactory.CreateParameter()
            parameter8.ParameterName = "strAssetTypeDescription"
            parameter8.DbType = System.Data.DbType.String
            Dim parameter10 As System.Data.Common.DbParameter

            parameter10 = dbProviderFactory.CreateParameter()
            parameter10.ParameterName = "boolIsDisposed"
            parameter10.DbType = System.Data.DbType.Boolean
            ' The array order fixed here is the index order that SetFillParameters writes and the
            ' parameterless overloads read.
            fillDataParameters = _
                New System.Data.Common.DbParameter() {parameter, parameter1, parameter3, parameter4, parameter6, _
                 parameter7, parameter8, parameter10}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the search values by index, so the DataSet and parameterless overloads can replay
    ''' them in a later call.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strLocationName As String, _
             ByVal strSiteName As String, _
             ByVal strSerialNo As String, _
             ByVal strDepartmentName As String, _
             ByVal strCategoryDescription As String, _
             ByVal strAssetNo As String, _
             ByVal strAssetTypeDescription As String, _
             ByVal boolIsDisposed As Boolean)
        ' Creates the array on first use, so the indexed writes below always have a target.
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
        fillDataParameters(7).Value = boolIsDisposed

    End Sub

    '
    ' This procedure fills the typed dataset with the assets that match
    ' the given search parameters.
    '
    Overridable Overloads Function Fill( _
         ByVal dataSet As sMoveDataSet, _
         ByVal strLocationName As String, _
         ByVal strSiteName As String, _
         ByVal strSerialNo As String, _
         ByVal strDepartmentName As String, _
         ByVal strCategoryDescription As String, _
         ByVal strAssetNo As String, _
         ByVal strAssetTypeDescription As String, _
         ByVal boolIsDisposed As Boolean _
    ) As Integer Implements IsMoveDataAdapter.Fill
        ' Must run before GetReadWriteConnection. It resets every working field and picks up the
        ' thread-slot transaction that the connection then uses.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' executePrivate and AddRowEaasset add rows to this dataset.
        sMoveSet = dataSet
        ' Kept so that Fill(sMoveDataSet) and FillPage(sMoveDataSet, ...) can repeat this search
        ' later.
        SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, _
            strAssetNo, strAssetTypeDescription, boolIsDisposed)
        ' executePrivate builds its LIKE patterns from these copies rather than from the
        ' arguments.
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strSer = strSerialNo
        AV11strDep = strDepartmentName
        AV12strCat = strCategoryDescription
        AV13strAss = strAssetNo
        AV14strAss = strAssetTypeDescription
        AV15boolIs = boolIsDisposed
        '
        ' generate the ORDER BY string
        '
        orderString = GetOrderString(MyClass.Order, True)
        reverseOrderString = GetOrderString(MyClass.Order, False)
        '
        ' execute the query
        '
        Try
            ' Start row 0 and maxRows -1 select the unpaged query. The row loop stops only when
            ' rows run out, since the counter never equals -1.
            executePrivate(0, -1)
        Finally
            ' Disposes the DataStore even when the query throws.
            Cleanup()
        End Try

        ' Returns 0 whatever the number of rows added. The added rows are counted by the eaAsset
        ' table or by GetRecordCount.
        Return 0
    End Function

    ''' <summary>
    ''' Same setup as Fill, but passes the page bounds through to executePrivate. startRow is the
    ''' number of matching rows to skip and maxRows is the page size.
    ''' </summary>
    Overridable Overloads Function FillPage( _
         ByVal dataSet As sMoveDataSet, _
         ByVal strLocationName As String, _
         ByVal strSiteName As String, _
         ByVal strSerialNo As String, _
         ByVal strDepartmentName As String, _
         ByVal strCategoryDescription As String, _
         ByVal strAssetNo As String, _
         ByVal strAssetTypeDescription As String, _
         ByVal boolIsDisposed As Boolean, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer _
    ) As Integer Implements IsMoveDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        sMoveSet = dataSet
        SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, _
            strAssetNo, strAssetTypeDescription, boolIsDisposed)
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strSer = strSerialNo
        AV11strDep = strDepartmentName
        AV12strCat = strCategoryDescription
        AV13strAss = strAssetNo
        AV14strAss = strAssetTypeDescription
        AV15boolIs = boolIsDisposed
        '
        ' generate the ORDER BY string
        '
        orderString = GetOrderString(MyClass.Order, True)
        reverseOrderString = GetOrderString(MyClass.Order, False)
        '
        ' execute the query
        '
        Try
            ' With maxRows 0, the loop condition iRowCounter <> maxRows is false at once, so no
            ' rows are added.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so its connection uses whatever Transaction currently holds. Its
    ''' values are still stored for later replay through SetFillParameters.
    ''' </summary>
    Overridable Function GetRecordCount( _
         ByVal strLocationName As String, _
         ByVal strSiteName As String, _
         ByVal strSerialNo As String, _
         ByVal strDepartmentName As String, _
         ByVal strCategoryDescription As String, _
         ByVal strAssetNo As String, _
         ByVal strAssetTypeDescription As String, _
         ByVal boolIsDisposed As Boolean _
    ) As Integer Implements IsMoveDataAdapter.GetRecordCount
        Try
            SetFillParameters(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, _
                strAssetNo, strAssetTypeDescription, boolIsDisposed)
            Return GetInternalRecordCount(strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, _
                strAssetNo, strAssetTypeDescription, boolIsDisposed)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts the rows the search would match, using the same six inner joins as the row query with
    ''' aliases T1 to T7. Inner joins mean an asset with no matching location, site, department,
    ''' condition, type or category row is never counted or loaded.
    ''' </summary>
    Private Function GetInternalRecordCount( _
         ByVal strLocationName As String, _
         ByVal strSiteName As String, _
         ByVal strSerialNo As String, _
         ByVal strDepartmentName As String, _
         ByVal strCategoryDescription As String, _
         ByVal strAssetNo As String, _
         ByVal strAssetTypeDescription As String, _
         ByVal boolIsDisposed As Boolean _
    ) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim strWhere As String = " WHERE "
        ' Each text test has the form LIKE '%' + value + '%', so an asset matches when the column
        ' contains the value anywhere. The disposed flag must match exactly.
        strWhere = strWhere & "(T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (T1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed)"
        scmdbuf = "SELECT COUNT(*) FROM (((((([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = T1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = T1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = T1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & strWhere & "  "
        cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so a command that GetCommand
        ' returns already prepared keeps its set. The order of addition must match the
        ' SetParameter indexes 0 to 7 below.
        If (cmeaAssetSelect1.IDbCommand.Parameters.Count = 0) Then
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", Data.DbType.String, 50))
            cmeaAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", Data.DbType.Boolean))
        End If
        ' Trailing spaces are trimmed, then '%' is used as fill to width 50. For "AB  ", the
        ' pattern is AB followed by '%' characters. Those are LIKE wildcards, so the test still
        ' matches any value containing AB, and an empty value matches every non-null column.
        lV13strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSiteName), 50, "%")
        lV10strSer = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSerialNo), 50, "%")
        lV11strDep = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strDepartmentName), 50, "%")
        lV12strCat = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strCategoryDescription), 50, "%")
        lV14strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetTypeDescription), 50, "%")
        cmeaAssetSelect1.SetParameter(0, lV13strAss)
        cmeaAssetSelect1.SetParameter(1, lV8strLoca)
        cmeaAssetSelect1.SetParameter(2, lV9strSite)
        cmeaAssetSelect1.SetParameter(3, lV10strSer)
        cmeaAssetSelect1.SetParameter(4, lV11strDep)
        cmeaAssetSelect1.SetParameter(5, lV12strCat)
        cmeaAssetSelect1.SetParameter(6, lV14strAss)
        cmeaAssetSelect1.SetParameter(7, boolIsDisposed)
        ' ORs the flag into the existing mask, so any bits already set on the command are kept.
        cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or ErrorMask.DB_NOT_TURBO_MODE
        eaAssetSelect1 = cmeaAssetSelect1.FetchData()
        ' COUNT(*) returns a single row. A DBNull there is treated as zero rows.
        If eaAssetSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetSelect1.GetInt32(0)
        End If
        ' The reader is closed before returning. This matters because executePrivate goes on to
        ' open its own reader on the same connection after calling this.
        eaAssetSelect1.Close()
        Return m_RecordCount
    End Function

    '
    ' This procedure fills the dataset given to the subroutine.
    '
    Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IsMoveDataAdapter.Fill, IDataAdapter.Fill
        ' When the caller's dataset is not an sMoveDataSet, a fresh typed dataset is filled and
        ' merged into it. The inner Fill(sMoveSet) resolves to the typed overload, so it does not
        ' recurse here. A Nothing dataset reaches dataSet.Merge and throws NullReferenceException.
        sMoveSet = TryCast(dataSet, sMoveDataSet)
        If sMoveSet Is Nothing Then
            sMoveSet = New sMoveDataSet()
            Fill(sMoveSet)

            dataSet.Merge(sMoveSet)
            Return 0
        Else
            Return Fill(sMoveSet)
        End If
    End Function

    ''' <summary>
    ''' Paged counterpart of Fill(DataSet). It fills a typed dataset directly, or fills a fresh one
    ''' and merges it into an untyped caller dataset.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMoveDataAdapter.FillPage
        sMoveSet = TryCast(dataSet, sMoveDataSet)
        If sMoveSet Is Nothing Then
            sMoveSet = New sMoveDataSet()
            FillPage(sMoveSet, startRow, maxRows)

            dataSet.Merge(sMoveSet)
            Return 0
        Else
            Return FillPage(sMoveSet, startRow, maxRows)
        End If
    End Function

    '
    ' This is the version of the Fill method that uses a typed dataset
    '
    Overridable Overloads Function Fill(ByVal dataSet As sMoveDataSet) As Integer Implements IsMoveDataAdapter.Fill
        ' Replays the stored search values. The disposed flag goes through ToString and
        ' Boolean.Parse, so it round-trips as "True" or "False". If the parameter array was never
        ' created, this throws ArgumentException.
        If fillDataParameters IsNot Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString(), _
                fillDataParameters(1).Value.ToString(), _
                fillDataParameters(2).Value.ToString(), _
                fillDataParameters(3).Value.ToString(), _
                fillDataParameters(4).Value.ToString(), _
                fillDataParameters(5).Value.ToString(), _
                fillDataParameters(6).Value.ToString(), _
                Boolean.Parse(fillDataParameters(7).Value.ToString()))
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    '
    ' This is the version of the FillPage method that uses a typed dataset
    '
    Overridable Overloads Function FillPage(ByVal dataSet As sMoveDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMoveDataAdapter.FillPage
        ' Replays the stored search values with the given page bounds. Like Fill, it throws
        ' ArgumentException when no parameter array exists.
        If fillDataParameters IsNot Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), _
                fillDataParameters(1).Value.ToString(), _
                fillDataParameters(2).Value.ToString(), _
                fillDataParameters(3).Value.ToString(), _
                fillDataParameters(4).Value.ToString(), _
                fillDataParameters(5).Value.ToString(), _
                fillDataParameters(6).Value.ToString(), _
                Boolean.Parse(fillDataParameters(7).Value.ToString()), _
                startRow, maxRows)
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    '
    ' This procedure builds and executes the query and adds the
    ' fetched rows to the dataset.
    '
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' filterString goes directly before the first LIKE test. If Filter was never set, it is
        ' Nothing, which VB string concatenation treats as empty.
        m_WhereString = " WHERE " & filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[LocationName] like '%' + @strLocationName + '%') AND (T3.[SiteName] like '%' + @strSiteName + '%') AND (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%') AND (T4.[DepartmentName] like '%' + @strDepartmentName + '%') AND (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%') AND (T6.[AssetTypeName] like '%' + @strAssetTypeDescription + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        ' A negative maxRows takes the unpaged query in the Else branch. Any maxRows of 0 or more
        ' pages the result, and a start row of 0 needs only a TOP clause.
        If maxRows >= 0 Then
            If startRow = 0 Then


                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" _
                 & m_WhereString & orderString & ""
            Else
                ' m_WhereString always begins with " WHERE " followed by the conditions, so it
                ' never trims to "". This path therefore always uses " AND " to join the NOT IN
                ' test.
                If (String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Counts the matches with the stored AV values, to work out how many rows remain
                ' from startRow onward.
                Dim iCntRows As Integer = GetInternalRecordCount(AV8strLoca, AV9strSite, AV10strSer, AV11strDep, AV12strCat, AV13strAss, AV14strAss, AV15boolIs)
                ' With startRow 20 and maxRows 10: a count of 40 gives 10, a count of 25 gives 5
                ' (25 - 20), and a count of 15 gives 0. IIf evaluates both branches, but each
                ' branch here is plain arithmetic.
                m_TopRowCount = IIf(iCntRows >= (startRow + maxRows), maxRows, IIf(iCntRows >= startRow, iCntRows - startRow, 0))
                ' Nothing lies at or beyond startRow, so the fill ends without running the row
                ' query. The caller's Finally still runs Cleanup.
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If
                ' The innermost query takes the first startRow matching IDs in order. The middle
                ' query takes the next maxRows matching IDs that are not among them. The outer
                ' query loads full columns for those IDs and sorts them again. Pages line up from
                ' call to call only when orderString is not empty, since SQL Server gives TOP
                ' without ORDER BY no fixed row order.
                scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], " _
                    & "T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription]," _
                    & " TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], " _
                    & "TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], " _
                    & "TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 " _
                    & "INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " _
                    & "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) " _
                    & "INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) " _
                    & "INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) " _
                    & "INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) " _
                    & "INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID]) " _
                    & "WHERE TM1.[AssetID] IN ( " _
                    & "SELECT TOP " & maxRows.ToString & " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" _
                    & m_WhereString & sWhereSep & "TM1.[AssetID] NOT IN (" _
                    & " SELECT TOP " & startRow.ToString & " TM1.[AssetID]  FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" _
                    & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' The unpaged query. It has the same columns, joins and WHERE text as the paged forms,
            ' and every matching row is returned in orderString order.
            scmdbuf = "SELECT TM1.[AssetID], TM1.[AssetNo], T6.[AssetTypeDescription], T3.[SiteDescription], T2.[LocationDescription], T5.[ConditionDescription], T4.[DepartmentName], T7.[AssetCategoryDescription], TM1.[AssetIsDisposed], TM1.[AssetIsCheckedOut], TM1.[LocationID], T2.[SiteID], TM1.[DepartmentID], TM1.[ConditionID], TM1.[AssetTypeID], T6.[AssetCategoryID], T6.[AssetTypeName], TM1.[AssetSerialNo], T3.[SiteName], T2.[LocationName] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" _
                & m_WhereString & orderString & " "
        End If
        cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)
        ' As in the count query, the parameters are added only to a command that has none, and
        ' their order must match the SetParameter indexes.
        If (cmeaAssetSelect2.IDbCommand.Parameters.Count = 0) Then
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", Data.DbType.String, 50))
            cmeaAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", Data.DbType.Boolean))
        End If
        ' Rebuilt from the AV fields with the same trim-and-pad rule as the count query, so both
        ' queries match the same rows.
        lV13strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV13strAss), 50, "%")
        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strLoca), 50, "%")
        lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV9strSite), 50, "%")
        lV10strSer = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV10strSer), 50, "%")
        lV11strDep = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV11strDep), 50, "%")
        lV12strCat = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV12strCat), 50, "%")
        lV14strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV14strAss), 50, "%")
        cmeaAssetSelect2.SetParameter(0, lV13strAss)
        cmeaAssetSelect2.SetParameter(1, lV8strLoca)
        cmeaAssetSelect2.SetParameter(2, lV9strSite)
        cmeaAssetSelect2.SetParameter(3, lV10strSer)
        cmeaAssetSelect2.SetParameter(4, lV11strDep)
        cmeaAssetSelect2.SetParameter(5, lV12strCat)
        cmeaAssetSelect2.SetParameter(6, lV14strAss)
        ' The disposed flag is bound unchanged and is compared with =, not LIKE.
        cmeaAssetSelect2.SetParameter(7, AV15boolIs)
        cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or ErrorMask.DB_NOT_TURBO_MODE
        ' The loop runs while the command reports another row and fewer than maxRows rows have
        ' been added. After each row, HasMoreRows is refreshed from Read.
        eaAssetSelect2 = cmeaAssetSelect2.FetchData()
        Dim iRowCounter As Integer
        iRowCounter = 0
        Do While cmeaAssetSelect2.HasMoreRows AndAlso iRowCounter <> maxRows
            ' Column indexes follow the SELECT list exactly, from 0 (AssetID) to 19
            ' (LocationName). Reordering or inserting a selected column means renumbering every
            ' read here and below.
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
            m_LocationID = dsDefault.Db.GetInt64(eaAssetSelect2, 10, m__LocationIDIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__SiteIDIsNull)
            m_DepartmentID = dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__DepartmentIDIsNull)
            m_ConditionID = dsDefault.Db.GetInt64(eaAssetSelect2, 13, m__ConditionIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaAssetSelect2, 14, m__AssetTypeIDIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__AssetCategoryIDIsNull)
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 16, m__AssetTypeNameIsNull)
            m_AssetSerialNo = dsDefault.Db.GetString(eaAssetSelect2, 17, m__AssetSerialNoIsNull)
            m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__SiteNameIsNull)
            m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 19, m__LocationNameIsNull)

            '
            ' Populate the eaLocation columns (in this case the default columns since Eaasset is the
            ' base level). This code is generated for all retrieved parent tables
            '
            m_LocationDescription = dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)
            '
            ' Populate the eaLocation columns (in this case the default columns since Eaasset is the
            ' base level). This code is generated for all retrieved parent tables
            '
            m_SiteID = dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__SiteIDIsNull)
            m_LocationName = dsDefault.Db.GetString(eaAssetSelect2, 19, m__LocationNameIsNull)
            '
            ' Populate the eaSite columns (in this case the default columns since Eaasset is the
            ' base level). This code is generated for all retrieved parent tables
            '
            m_SiteDescription = dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)
            m_SiteName = dsDefault.Db.GetString(eaAssetSelect2, 18, m__SiteNameIsNull)
            m_DepartmentName = dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)
            m_ConditionDescription = dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__AssetCategoryIDIsNull)
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetSelect2, 16, m__AssetTypeNameIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)
            ' Only the ten columns named in the Attribute enum are copied into the row. The other
            ' values read above stay in fields.
            roweaAsset = sMoveSet.eaAsset.NeweaAssetRow
            ' IIf chooses DBNull when the column's IsNull flag is set, and the stored value
            ' otherwise. Both arguments are evaluated before the choice.
            roweaAsset("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, m_AssetID)
            roweaAsset("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, m_AssetNo)
            roweaAsset("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, System.Convert.DBNull, m_AssetTypeDescription)
            roweaAsset("SiteDescription") = IIf(m__SiteDescriptionIsNull, System.Convert.DBNull, m_SiteDescription)
            roweaAsset("LocationDescription") = IIf(m__LocationDescriptionIsNull, System.Convert.DBNull, m_LocationDescription)
            roweaAsset("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, System.Convert.DBNull, m_ConditionDescription)
            roweaAsset("DepartmentName") = IIf(m__DepartmentNameIsNull, System.Convert.DBNull, m_DepartmentName)
            roweaAsset("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, System.Convert.DBNull, m_AssetCategoryDescription)
            roweaAsset("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, System.Convert.DBNull, m_AssetIsDisposed)
            roweaAsset("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, System.Convert.DBNull, m_AssetIsCheckedOut)
            ' The counter is advanced only after the row is added, so a page holds at most maxRows
            ' rows.
            AddRowEaasset()
            iRowCounter = iRowCounter + 1
            cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read()
        Loop
        ' The reader is closed before Cleanup, which runs here before the calling fill's own
        ' Finally Cleanup.
        eaAssetSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the DataStore. It is called from executePrivate and from the Finally blocks of
    ''' Fill, FillPage and GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region

#Region "Eaasset Loading"

    ''' <summary>
    ''' AcceptChanges marks each loaded row as Unchanged, so the dataset does not list fetched rows
    ''' as pending inserts.
    ''' </summary>
    Private Sub AddRowEaasset()
        sMoveSet.eaAsset.AddeaAssetRow(roweaAsset)
        roweaAsset.AcceptChanges()
    End Sub

#End Region

#Region "Filter Property"
    ''' <summary>
    ''' The getter returns the text as given. The setter also caches its converted form, which only
    ''' executePrivate reads.
    ''' </summary>
    Public Property Filter() As String Implements IsMoveDataAdapter.Filter
        '
        ' get the filter condition 
        '
        Get
            Filter = filterCondition
        End Get
        '
        ' set the filter condition; cache the filter string
        '
        Set(ByVal Value As String)
            filterCondition = Value
            ' Converted once at assignment instead of on every query.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Replaces Order with an empty list, which means no ORDER BY clause.
    ''' </summary>
    Private Sub Init_order_Eaasset()
        MyClass.Order = New System.Collections.ArrayList()
    End Sub

    ''' <summary>
    ''' Pairs a sortable Attribute with a direction. The SQL column text is resolved once when the
    ''' object is built, from attributeNames.
    ''' </summary>
    Public Class OrderAttribute
        '
        ' Define public variables for this class
        '
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        '
        ' Class constructors that instantiate the class with
        ' the consumer supplied values
        '
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' For example, New OrderAttribute(Attribute.SiteDescription, False) stores
            ' "T3.[SiteDescription]" and descending. A value outside 0 to 9 would fall outside
            ' attributeNames and throw IndexOutOfRangeException.
            Me.OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' The one-argument form always sorts ascending.
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))
        End Sub
    End Class
    ''' <summary>
    ''' Returns the column text with the same alias used in the row query, for example TM1 for asset
    ''' columns and T3 for the site description.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Integer))
    End Function
    '
    ' Lowest level columns (stored in arrays for locality of access)
    '
    Private Shared attributeNames() As String = New String() { _
            "TM1.[AssetID]", _
            "TM1.[AssetNo]", _
            "T6.[AssetTypeDescription]", _
            "T3.[SiteDescription]", _
            "T2.[LocationDescription]", _
            "T5.[ConditionDescription]", _
            "T4.[DepartmentName]", _
            "T7.[AssetCategoryDescription]", _
            "TM1.[AssetIsDisposed]", _
            "TM1.[AssetIsCheckedOut]"}

    ''' <summary>
    ''' Called by Fill and FillPage before any connection is fetched. It resets every working field
    ''' to an empty or zero value, so nothing from a previous call reaches the new query.
    ''' </summary>
    Private Sub Initialize()
        '
        ' Assign the resource manager to be used in error processing
        '
        resourceManager = Deklarit.Utils.resourceManager.Instance
        ' A new manager for the "Tables" resources in the executing assembly is created on every
        ' call.
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        '
        ' Initialize all the member variables
        '
        ' Initialize all purpose member variables
        '
        AV8strLoca = ""
        ' The AV search values start empty, and the callers then overwrite them with the fill
        ' arguments.
        AV9strSite = ""
        AV10strSer = ""
        AV11strDep = ""
        AV12strCat = ""
        AV13strAss = ""
        AV14strAss = ""
        AV15boolIs = false

        ' The SQL text, WHERE text and padded LIKE patterns are rebuilt by every query.
        scmdbuf = ""
        m_WhereString = ""
        lV13strAss = ""
        lV8strLoca = ""
        lV9strSite = ""
        lV10strSer = ""
        lV11strDep = ""
        lV12strCat = ""
        lV14strAss = ""
        '
        ' Initialize all column variables
        '
        m_RecordCount = 0
        ' The paging separator and page size are recomputed only on the paged path of
        ' executePrivate.
        sWhereSep = ""
        m_TopRowCount = 0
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
        m__AssetTypeNameIsNull = False
        m_AssetTypeName = ""
        m__AssetSerialNoIsNull = False
        m_AssetSerialNo = ""
        m__SiteNameIsNull = False
        m_SiteName = ""
        m__LocationNameIsNull = False
        m_LocationName = ""


        '
        ' initialize the transaction
        '
        If (MyClass.Transaction Is Nothing) Then
            ' Runs only while Transaction is Nothing. Once a slot transaction is picked up, it
            ' stays on this instance for later calls until the property is set again. If the slot
            ' holds nothing, the cast yields Nothing.
            MyClass.Transaction = CType( _
                System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), _
                IDbTransaction _
            )
        End If
    End Sub

End Class
